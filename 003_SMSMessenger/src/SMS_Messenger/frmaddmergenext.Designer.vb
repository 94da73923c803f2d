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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtmsg = New System.Windows.Forms.TextBox
        Me.chkduplicate = New System.Windows.Forms.CheckBox
        Me.btnback = New System.Windows.Forms.Button
        Me.btncondition = New System.Windows.Forms.Button
        Me.btnfinish = New System.Windows.Forms.Button
        CType(Me.grdtempfields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdtempfields
        '
        Me.grdtempfields.AllowUserToAddRows = False
        Me.grdtempfields.AllowUserToDeleteRows = False
        Me.grdtempfields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdtempfields.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FieldName, Me.FieldType, Me.MobileField})
        Me.grdtempfields.Location = New System.Drawing.Point(12, 12)
        Me.grdtempfields.Name = "grdtempfields"
        Me.grdtempfields.Size = New System.Drawing.Size(560, 170)
        '
        'FieldName
        '
        Me.FieldName.HeaderText = "Field"
        Me.FieldName.Name = "FieldName"
        Me.FieldName.ReadOnly = True
        Me.FieldName.Width = 250
        '
        'FieldType
        '
        Me.FieldType.HeaderText = "Type"
        Me.FieldType.Name = "FieldType"
        Me.FieldType.ReadOnly = True
        Me.FieldType.Width = 150
        '
        'MobileField
        '
        Me.MobileField.HeaderText = "Mobile"
        Me.MobileField.Name = "MobileField"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Message (put a field in the message as <Field>)"
        '
        'txtmsg
        '
        Me.txtmsg.Location = New System.Drawing.Point(12, 210)
        Me.txtmsg.Multiline = True
        Me.txtmsg.Name = "txtmsg"
        Me.txtmsg.Size = New System.Drawing.Size(560, 90)
        '
        'chkduplicate
        '
        Me.chkduplicate.AutoSize = True
        Me.chkduplicate.BackColor = System.Drawing.Color.Transparent
        Me.chkduplicate.Location = New System.Drawing.Point(12, 310)
        Me.chkduplicate.Name = "chkduplicate"
        Me.chkduplicate.Text = "Remove Duplicate Numbers"
        '
        'btnback
        '
        Me.btnback.Location = New System.Drawing.Point(327, 330)
        Me.btnback.Name = "btnback"
        Me.btnback.Size = New System.Drawing.Size(75, 23)
        Me.btnback.Text = "Back"
        '
        'btncondition
        '
        Me.btncondition.Location = New System.Drawing.Point(412, 330)
        Me.btncondition.Name = "btncondition"
        Me.btncondition.Size = New System.Drawing.Size(75, 23)
        Me.btncondition.Text = "Condition"
        '
        'btnfinish
        '
        Me.btnfinish.Location = New System.Drawing.Point(497, 330)
        Me.btnfinish.Name = "btnfinish"
        Me.btnfinish.Size = New System.Drawing.Size(75, 23)
        Me.btnfinish.Text = "Finish"
        '
        'frmaddmergenext
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(584, 360)
        Me.Controls.Add(Me.grdtempfields)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtmsg)
        Me.Controls.Add(Me.chkduplicate)
        Me.Controls.Add(Me.btnback)
        Me.Controls.Add(Me.btncondition)
        Me.Controls.Add(Me.btnfinish)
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtmsg As System.Windows.Forms.TextBox
    Friend WithEvents chkduplicate As System.Windows.Forms.CheckBox
    Friend WithEvents btnback As System.Windows.Forms.Button
    Friend WithEvents btncondition As System.Windows.Forms.Button
    Friend WithEvents btnfinish As System.Windows.Forms.Button
End Class
End Namespace
