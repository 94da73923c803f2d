Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmaddmerge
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.txttempname = New System.Windows.Forms.TextBox
        Me.cmbsource = New System.Windows.Forms.ComboBox
        Me.gbexcel1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtexcelfile = New System.Windows.Forms.TextBox
        Me.btnbrowse = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbsheet = New System.Windows.Forms.ComboBox
        Me.gbaccess1 = New System.Windows.Forms.GroupBox
        Me.btnpassword = New System.Windows.Forms.Button
        Me.txtaccesspassword = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtaccessfile = New System.Windows.Forms.TextBox
        Me.btnaccessbrowse = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbaccesstable = New System.Windows.Forms.ComboBox
        Me.cdtemplate = New System.Windows.Forms.OpenFileDialog
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnnext = New System.Windows.Forms.Button
        Me.gbexcel1.SuspendLayout()
        Me.gbaccess1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(52, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Select Date Source"
        '
        'txttempname
        '
        Me.txttempname.BackColor = System.Drawing.Color.White
        Me.txttempname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttempname.Location = New System.Drawing.Point(178, 37)
        Me.txttempname.Name = "txttempname"
        Me.txttempname.Size = New System.Drawing.Size(141, 21)
        Me.txttempname.TabIndex = 1
        '
        'cmbsource
        '
        Me.cmbsource.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbsource.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbsource.BackColor = System.Drawing.Color.White
        Me.cmbsource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsource.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsource.FormattingEnabled = True
        Me.cmbsource.Items.AddRange(New Object() {"Select One", "Ms Access", "Ms Excel"})
        Me.cmbsource.Location = New System.Drawing.Point(178, 75)
        Me.cmbsource.Name = "cmbsource"
        Me.cmbsource.Size = New System.Drawing.Size(141, 21)
        Me.cmbsource.TabIndex = 2
        '
        'gbexcel1
        '
        Me.gbexcel1.BackColor = System.Drawing.Color.White
        Me.gbexcel1.Controls.Add(Me.Label3)
        Me.gbexcel1.Controls.Add(Me.txtexcelfile)
        Me.gbexcel1.Controls.Add(Me.btnbrowse)
        Me.gbexcel1.Controls.Add(Me.Label4)
        Me.gbexcel1.Controls.Add(Me.Label5)
        Me.gbexcel1.Controls.Add(Me.cmbsheet)
        Me.gbexcel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbexcel1.Location = New System.Drawing.Point(12, 140)
        Me.gbexcel1.Name = "gbexcel1"
        Me.gbexcel1.Size = New System.Drawing.Size(566, 103)
        Me.gbexcel1.TabIndex = 4
        Me.gbexcel1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label3.Location = New System.Drawing.Point(267, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 14)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Excel Source"
        '
        'txtexcelfile
        '
        Me.txtexcelfile.BackColor = System.Drawing.Color.White
        Me.txtexcelfile.Location = New System.Drawing.Point(166, 29)
        Me.txtexcelfile.Name = "txtexcelfile"
        Me.txtexcelfile.ReadOnly = True
        Me.txtexcelfile.Size = New System.Drawing.Size(287, 21)
        Me.txtexcelfile.TabIndex = 1
        '
        'btnbrowse
        '
        Me.btnbrowse.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnbrowse.Location = New System.Drawing.Point(482, 28)
        Me.btnbrowse.Name = "btnbrowse"
        Me.btnbrowse.Size = New System.Drawing.Size(58, 23)
        Me.btnbrowse.TabIndex = 2
        Me.btnbrowse.Text = "Browse"
        Me.btnbrowse.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "File Path"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Sheet Name"
        '
        'cmbsheet
        '
        Me.cmbsheet.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbsheet.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbsheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsheet.FormattingEnabled = True
        Me.cmbsheet.Location = New System.Drawing.Point(166, 66)
        Me.cmbsheet.Name = "cmbsheet"
        Me.cmbsheet.Size = New System.Drawing.Size(156, 21)
        Me.cmbsheet.TabIndex = 3
        '
        'gbaccess1
        '
        Me.gbaccess1.BackColor = System.Drawing.Color.White
        Me.gbaccess1.Controls.Add(Me.btnpassword)
        Me.gbaccess1.Controls.Add(Me.txtaccesspassword)
        Me.gbaccess1.Controls.Add(Me.Label8)
        Me.gbaccess1.Controls.Add(Me.Label6)
        Me.gbaccess1.Controls.Add(Me.txtaccessfile)
        Me.gbaccess1.Controls.Add(Me.btnaccessbrowse)
        Me.gbaccess1.Controls.Add(Me.Label7)
        Me.gbaccess1.Controls.Add(Me.Label9)
        Me.gbaccess1.Controls.Add(Me.cmbaccesstable)
        Me.gbaccess1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbaccess1.Location = New System.Drawing.Point(12, 140)
        Me.gbaccess1.Name = "gbaccess1"
        Me.gbaccess1.Size = New System.Drawing.Size(566, 138)
        Me.gbaccess1.TabIndex = 3
        Me.gbaccess1.TabStop = False
        '
        'btnpassword
        '
        Me.btnpassword.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnpassword.Location = New System.Drawing.Point(356, 60)
        Me.btnpassword.Name = "btnpassword"
        Me.btnpassword.Size = New System.Drawing.Size(75, 23)
        Me.btnpassword.TabIndex = 4
        Me.btnpassword.Text = "Open"
        Me.btnpassword.UseVisualStyleBackColor = True
        '
        'txtaccesspassword
        '
        Me.txtaccesspassword.BackColor = System.Drawing.Color.White
        Me.txtaccesspassword.Location = New System.Drawing.Point(166, 62)
        Me.txtaccesspassword.Name = "txtaccesspassword"
        Me.txtaccesspassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtaccesspassword.Size = New System.Drawing.Size(156, 21)
        Me.txtaccesspassword.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(38, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Password"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label6.Location = New System.Drawing.Point(267, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Access Source"
        '
        'txtaccessfile
        '
        Me.txtaccessfile.BackColor = System.Drawing.Color.White
        Me.txtaccessfile.Location = New System.Drawing.Point(166, 29)
        Me.txtaccessfile.Name = "txtaccessfile"
        Me.txtaccessfile.ReadOnly = True
        Me.txtaccessfile.Size = New System.Drawing.Size(310, 21)
        Me.txtaccessfile.TabIndex = 1
        '
        'btnaccessbrowse
        '
        Me.btnaccessbrowse.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnaccessbrowse.Location = New System.Drawing.Point(489, 27)
        Me.btnaccessbrowse.Name = "btnaccessbrowse"
        Me.btnaccessbrowse.Size = New System.Drawing.Size(57, 23)
        Me.btnaccessbrowse.TabIndex = 2
        Me.btnaccessbrowse.Text = "Browse"
        Me.btnaccessbrowse.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "File Path"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(38, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Table Name"
        '
        'cmbaccesstable
        '
        Me.cmbaccesstable.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbaccesstable.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbaccesstable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbaccesstable.FormattingEnabled = True
        Me.cmbaccesstable.Location = New System.Drawing.Point(166, 96)
        Me.cmbaccesstable.Name = "cmbaccesstable"
        Me.cmbaccesstable.Size = New System.Drawing.Size(156, 21)
        Me.cmbaccesstable.TabIndex = 5
        '
        'cdtemplate
        '
        Me.cdtemplate.FileName = "OpenFileDialog1"
        Me.cdtemplate.InitialDirectory = "C:"
        '
        'btncancel
        '
        Me.btncancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncancel.Location = New System.Drawing.Point(413, 294)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(75, 23)
        Me.btncancel.TabIndex = 5
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnnext
        '
        Me.btnnext.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnnext.Location = New System.Drawing.Point(499, 294)
        Me.btnnext.Name = "btnnext"
        Me.btnnext.Size = New System.Drawing.Size(75, 23)
        Me.btnnext.TabIndex = 6
        Me.btnnext.Text = "Next"
        Me.btnnext.UseVisualStyleBackColor = True
        '
        'frmaddmerge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(584, 360)
        Me.Controls.Add(Me.gbexcel1)
        Me.Controls.Add(Me.btnnext)
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.cmbsource)
        Me.Controls.Add(Me.txttempname)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gbaccess1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmaddmerge"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.gbexcel1.ResumeLayout(False)
        Me.gbexcel1.PerformLayout()
        Me.gbaccess1.ResumeLayout(False)
        Me.gbaccess1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txttempname As System.Windows.Forms.TextBox
    Friend WithEvents cmbsource As System.Windows.Forms.ComboBox
    Public WithEvents gbexcel1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtexcelfile As System.Windows.Forms.TextBox
    Friend WithEvents btnbrowse As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbsheet As System.Windows.Forms.ComboBox
    Public WithEvents gbaccess1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnpassword As System.Windows.Forms.Button
    Friend WithEvents txtaccesspassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtaccessfile As System.Windows.Forms.TextBox
    Friend WithEvents btnaccessbrowse As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cdtemplate As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnnext As System.Windows.Forms.Button
    Public WithEvents cmbaccesstable As System.Windows.Forms.ComboBox
End Class
End Namespace
