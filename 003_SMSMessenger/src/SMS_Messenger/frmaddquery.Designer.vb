Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaddquery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DGV = New System.Windows.Forms.DataGridView
        Me.FieldName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FieldOperator = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FieldValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Txtread = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FieldName, Me.FieldOperator, Me.FieldValue})
        Me.DGV.Location = New System.Drawing.Point(10, 10)
        Me.DGV.Name = "DGV"
        Me.DGV.Size = New System.Drawing.Size(637, 250)
        '
        'FieldName
        '
        Me.FieldName.HeaderText = "Field"
        Me.FieldName.Name = "FieldName"
        '
        'FieldOperator
        '
        Me.FieldOperator.HeaderText = "Operator"
        Me.FieldOperator.Name = "FieldOperator"
        '
        'FieldValue
        '
        Me.FieldValue.HeaderText = "Value"
        Me.FieldValue.Name = "FieldValue"
        '
        'Txtread
        '
        Me.Txtread.Location = New System.Drawing.Point(10, 270)
        Me.Txtread.Name = "Txtread"
        Me.Txtread.Size = New System.Drawing.Size(637, 60)
        Me.Txtread.Multiline = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(10, 340)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(637, 60)
        Me.TextBox1.Multiline = True
        '
        'frmaddquery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(657, 467)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Txtread)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmaddquery"
        Me.Text = "Condition"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FieldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldOperator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Txtread As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
End Namespace
