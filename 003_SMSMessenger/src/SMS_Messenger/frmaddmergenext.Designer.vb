Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaddmergenext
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
        Me.grdtempfields = New System.Windows.Forms.DataGridView
        Me.FieldName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FieldType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MobileField = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.grdtempfields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdtempfields
        '
        Me.grdtempfields.AllowUserToAddRows = False
        Me.grdtempfields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdtempfields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FieldName, Me.FieldType, Me.MobileField})
        Me.grdtempfields.Location = New System.Drawing.Point(10, 10)
        Me.grdtempfields.Name = "grdtempfields"
        Me.grdtempfields.Size = New System.Drawing.Size(637, 250)
        '
        'FieldName
        '
        Me.FieldName.HeaderText = "Field"
        Me.FieldName.Name = "FieldName"
        '
        'FieldType
        '
        Me.FieldType.HeaderText = "Type"
        Me.FieldType.Name = "FieldType"
        '
        'MobileField
        '
        Me.MobileField.HeaderText = "Mobile"
        Me.MobileField.Name = "MobileField"
        '
        'frmaddmergenext
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(657, 467)
        Me.Controls.Add(Me.grdtempfields)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmaddmergenext"
        Me.Text = "Message Merge"
        CType(Me.grdtempfields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FieldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FieldType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MobileField As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents grdtempfields As System.Windows.Forms.DataGridView
End Class
End Namespace
