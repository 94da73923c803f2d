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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbfield = New System.Windows.Forms.ComboBox
        Me.cmboperator = New System.Windows.Forms.ComboBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btndate = New System.Windows.Forms.Button
        Me.Txtread = New System.Windows.Forms.TextBox
        Me.btnadd = New System.Windows.Forms.Button
        Me.btnback = New System.Windows.Forms.Button
        Me.btnok = New System.Windows.Forms.Button
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Field"
        '
        'cmbfield
        '
        Me.cmbfield.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfield.Location = New System.Drawing.Point(90, 17)
        Me.cmbfield.Name = "cmbfield"
        Me.cmbfield.Size = New System.Drawing.Size(180, 21)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Operator"
        '
        'cmboperator
        '
        Me.cmboperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboperator.Items.AddRange(New Object() {"=", ">", ">=", "<", "<="})
        Me.cmboperator.Location = New System.Drawing.Point(90, 47)
        Me.cmboperator.Name = "cmboperator"
        Me.cmboperator.Size = New System.Drawing.Size(80, 21)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Value"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(90, 77)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(180, 21)
        '
        'btndate
        '
        Me.btndate.Location = New System.Drawing.Point(276, 76)
        Me.btndate.Name = "btndate"
        Me.btndate.Size = New System.Drawing.Size(30, 23)
        Me.btndate.Text = "..."
        '
        'Txtread
        '
        Me.Txtread.Location = New System.Drawing.Point(312, 77)
        Me.Txtread.Name = "Txtread"
        Me.Txtread.ReadOnly = True
        Me.Txtread.Size = New System.Drawing.Size(170, 21)
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(497, 76)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(75, 23)
        Me.btnadd.Text = "Add"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FieldName, Me.FieldOperator, Me.FieldValue})
        Me.DGV.Location = New System.Drawing.Point(12, 115)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.Size = New System.Drawing.Size(560, 200)
        '
        'FieldName
        '
        Me.FieldName.HeaderText = "Field"
        Me.FieldName.Name = "FieldName"
        Me.FieldName.Width = 200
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
        Me.FieldValue.Width = 200
        '
        'btnback
        '
        Me.btnback.Location = New System.Drawing.Point(412, 330)
        Me.btnback.Name = "btnback"
        Me.btnback.Size = New System.Drawing.Size(75, 23)
        Me.btnback.Text = "Back"
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(497, 330)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(75, 23)
        Me.btnok.Text = "OK"
        '
        'frmaddquery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(584, 360)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbfield)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmboperator)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btndate)
        Me.Controls.Add(Me.Txtread)
        Me.Controls.Add(Me.btnadd)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.btnback)
        Me.Controls.Add(Me.btnok)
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbfield As System.Windows.Forms.ComboBox
    Friend WithEvents cmboperator As System.Windows.Forms.ComboBox
    Friend WithEvents Txtread As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btndate As System.Windows.Forms.Button
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btnback As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
End Class
End Namespace
