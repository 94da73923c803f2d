Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmimport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbsource = New System.Windows.Forms.ComboBox
        Me.gbfile = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtfile = New System.Windows.Forms.TextBox
        Me.btnbrowse = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtpassword = New System.Windows.Forms.TextBox
        Me.btnopen = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbtable = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtseparator = New System.Windows.Forms.TextBox
        Me.gbsql = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtserver = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtuid = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtsqlpwd = New System.Windows.Forms.TextBox
        Me.btnconnect = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbdatabase = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbsqltable = New System.Windows.Forms.ComboBox
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnnext = New System.Windows.Forms.Button
        Me.cdimport = New System.Windows.Forms.OpenFileDialog
        Me.gbfile.SuspendLayout()
        Me.gbsql.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.Text = "Select Data Source"
        '
        'cmbsource
        '
        Me.cmbsource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsource.Items.AddRange(New Object() {"Select One", "Ms Excel", "Ms Access", "CSV File", "Text File", "SQL Server", "MS Outlook", "Outlook Express"})
        Me.cmbsource.Location = New System.Drawing.Point(170, 17)
        Me.cmbsource.Name = "cmbsource"
        Me.cmbsource.Size = New System.Drawing.Size(200, 21)
        '
        'gbfile
        '
        Me.gbfile.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.txtfile, Me.btnbrowse, Me.Label3, Me.txtpassword, Me.btnopen, Me.Label4, Me.cmbtable, Me.Label5, Me.txtseparator})
        Me.gbfile.Location = New System.Drawing.Point(12, 55)
        Me.gbfile.Name = "gbfile"
        Me.gbfile.Size = New System.Drawing.Size(560, 135)
        Me.gbfile.Text = "File"
        Me.gbfile.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(15, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.Text = "File Path"
        '
        'txtfile
        '
        Me.txtfile.Location = New System.Drawing.Point(120, 25)
        Me.txtfile.Name = "txtfile"
        Me.txtfile.Size = New System.Drawing.Size(330, 21)
        '
        'btnbrowse
        '
        Me.btnbrowse.Location = New System.Drawing.Point(465, 24)
        Me.btnbrowse.Name = "btnbrowse"
        Me.btnbrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnbrowse.Text = "Browse"
        Me.btnbrowse.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 13)
        Me.Label3.Text = "Password"
        '
        'txtpassword
        '
        Me.txtpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpassword.Location = New System.Drawing.Point(120, 57)
        Me.txtpassword.Name = "txtpassword"
        Me.txtpassword.Size = New System.Drawing.Size(150, 21)
        '
        'btnopen
        '
        Me.btnopen.Location = New System.Drawing.Point(285, 56)
        Me.btnopen.Name = "btnopen"
        Me.btnopen.Size = New System.Drawing.Size(75, 23)
        Me.btnopen.Text = "Open"
        Me.btnopen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(15, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.Text = "Sheet / Table"
        '
        'cmbtable
        '
        Me.cmbtable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtable.Location = New System.Drawing.Point(120, 89)
        Me.cmbtable.Name = "cmbtable"
        Me.cmbtable.Size = New System.Drawing.Size(200, 21)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(340, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.Text = "Separator"
        '
        'txtseparator
        '
        Me.txtseparator.Location = New System.Drawing.Point(420, 89)
        Me.txtseparator.Name = "txtseparator"
        Me.txtseparator.Size = New System.Drawing.Size(40, 21)
        '
        'gbsql
        '
        Me.gbsql.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.txtserver, Me.Label7, Me.txtuid, Me.Label8, Me.txtsqlpwd, Me.btnconnect, Me.Label9, Me.cmbdatabase, Me.Label10, Me.cmbsqltable})
        Me.gbsql.Location = New System.Drawing.Point(12, 55)
        Me.gbsql.Name = "gbsql"
        Me.gbsql.Size = New System.Drawing.Size(560, 120)
        Me.gbsql.Text = "SQL Server"
        Me.gbsql.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(15, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 13)
        Me.Label6.Text = "Server"
        '
        'txtserver
        '
        Me.txtserver.Location = New System.Drawing.Point(120, 25)
        Me.txtserver.Name = "txtserver"
        Me.txtserver.Size = New System.Drawing.Size(150, 21)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(290, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.Text = "User Id"
        '
        'txtuid
        '
        Me.txtuid.Location = New System.Drawing.Point(370, 25)
        Me.txtuid.Name = "txtuid"
        Me.txtuid.Size = New System.Drawing.Size(170, 21)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(15, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 13)
        Me.Label8.Text = "Password"
        '
        'txtsqlpwd
        '
        Me.txtsqlpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsqlpwd.Location = New System.Drawing.Point(120, 55)
        Me.txtsqlpwd.Name = "txtsqlpwd"
        Me.txtsqlpwd.Size = New System.Drawing.Size(150, 21)
        '
        'btnconnect
        '
        Me.btnconnect.Location = New System.Drawing.Point(370, 54)
        Me.btnconnect.Name = "btnconnect"
        Me.btnconnect.Size = New System.Drawing.Size(75, 23)
        Me.btnconnect.Text = "Connect"
        Me.btnconnect.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(15, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 13)
        Me.Label9.Text = "Database"
        '
        'cmbdatabase
        '
        Me.cmbdatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdatabase.Location = New System.Drawing.Point(120, 85)
        Me.cmbdatabase.Name = "cmbdatabase"
        Me.cmbdatabase.Size = New System.Drawing.Size(150, 21)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(290, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 13)
        Me.Label10.Text = "Table"
        '
        'cmbsqltable
        '
        Me.cmbsqltable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsqltable.Location = New System.Drawing.Point(370, 85)
        Me.cmbsqltable.Name = "cmbsqltable"
        Me.cmbsqltable.Size = New System.Drawing.Size(170, 21)
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(411, 327)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnnext
        '
        Me.btnnext.Location = New System.Drawing.Point(497, 327)
        Me.btnnext.Name = "btnnext"
        Me.btnnext.Size = New System.Drawing.Size(75, 23)
        Me.btnnext.Text = "Next"
        Me.btnnext.UseVisualStyleBackColor = True
        '
        'frmimport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(584, 360)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbsource)
        Me.Controls.Add(Me.gbfile)
        Me.Controls.Add(Me.gbsql)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnnext)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmimport"
        Me.ShowIcon = False
        Me.Text = "Import Numbers"
        Me.gbfile.ResumeLayout(False)
        Me.gbsql.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbsource As System.Windows.Forms.ComboBox
    Friend WithEvents gbfile As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtfile As System.Windows.Forms.TextBox
    Friend WithEvents btnbrowse As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtpassword As System.Windows.Forms.TextBox
    Friend WithEvents btnopen As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbtable As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtseparator As System.Windows.Forms.TextBox
    Friend WithEvents gbsql As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtserver As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtuid As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtsqlpwd As System.Windows.Forms.TextBox
    Friend WithEvents btnconnect As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbdatabase As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbsqltable As System.Windows.Forms.ComboBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnnext As System.Windows.Forms.Button
    Friend WithEvents cdimport As System.Windows.Forms.OpenFileDialog
End Class
End Namespace
