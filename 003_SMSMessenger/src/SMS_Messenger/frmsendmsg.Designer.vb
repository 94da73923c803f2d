Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsendmsg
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdcustom = New System.Windows.Forms.RadioButton
        Me.grdmobilelist = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblrecords = New System.Windows.Forms.Label
        Me.txtmessage = New System.Windows.Forms.TextBox
        Me.btnimport = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lbltemplate = New System.Windows.Forms.Label
        Me.cmbtemplate = New System.Windows.Forms.ComboBox
        Me.lblfrom = New System.Windows.Forms.Label
        Me.dtfrom = New System.Windows.Forms.DateTimePicker
        Me.lblto = New System.Windows.Forms.Label
        Me.dtto = New System.Windows.Forms.DateTimePicker
        Me.btnshow = New System.Windows.Forms.Button
        Me.chksignature = New System.Windows.Forms.CheckBox
        Me.btnpreview = New System.Windows.Forms.Button
        Me.btnsend = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grdmobilelist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbltemplate)
        Me.GroupBox1.Controls.Add(Me.cmbtemplate)
        Me.GroupBox1.Controls.Add(Me.lblfrom)
        Me.GroupBox1.Controls.Add(Me.dtfrom)
        Me.GroupBox1.Controls.Add(Me.lblto)
        Me.GroupBox1.Controls.Add(Me.dtto)
        Me.GroupBox1.Controls.Add(Me.btnshow)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(637, 70)
        Me.GroupBox1.Text = "Reminder"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdcustom)
        Me.GroupBox2.Controls.Add(Me.chksignature)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(637, 45)
        Me.GroupBox2.Text = "Message"
        '
        'lbltemplate
        '
        Me.lbltemplate.Location = New System.Drawing.Point(10, 20)
        Me.lbltemplate.Name = "lbltemplate"
        Me.lbltemplate.Size = New System.Drawing.Size(60, 15)
        Me.lbltemplate.Text = "Template"
        '
        'cmbtemplate
        '
        Me.cmbtemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtemplate.Location = New System.Drawing.Point(75, 17)
        Me.cmbtemplate.Name = "cmbtemplate"
        Me.cmbtemplate.Size = New System.Drawing.Size(300, 21)
        '
        'lblfrom
        '
        Me.lblfrom.Location = New System.Drawing.Point(10, 45)
        Me.lblfrom.Name = "lblfrom"
        Me.lblfrom.Size = New System.Drawing.Size(60, 15)
        Me.lblfrom.Text = "Due From"
        '
        'dtfrom
        '
        Me.dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtfrom.CustomFormat = "dd/MM/yyyy"
        Me.dtfrom.Location = New System.Drawing.Point(75, 42)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(110, 20)
        '
        'lblto
        '
        Me.lblto.Location = New System.Drawing.Point(200, 45)
        Me.lblto.Name = "lblto"
        Me.lblto.Size = New System.Drawing.Size(25, 15)
        Me.lblto.Text = "To"
        '
        'dtto
        '
        Me.dtto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtto.CustomFormat = "dd/MM/yyyy"
        Me.dtto.Location = New System.Drawing.Point(230, 42)
        Me.dtto.Name = "dtto"
        Me.dtto.Size = New System.Drawing.Size(110, 20)
        '
        'btnshow
        '
        Me.btnshow.Location = New System.Drawing.Point(390, 15)
        Me.btnshow.Name = "btnshow"
        Me.btnshow.Size = New System.Drawing.Size(100, 25)
        Me.btnshow.Text = "Show Records"
        Me.btnshow.UseVisualStyleBackColor = True
        '
        'chksignature
        '
        Me.chksignature.Checked = True
        Me.chksignature.Location = New System.Drawing.Point(200, 18)
        Me.chksignature.Name = "chksignature"
        Me.chksignature.Size = New System.Drawing.Size(150, 20)
        Me.chksignature.Text = "Add Signature"
        '
        'rdcustom
        '
        Me.rdcustom.Location = New System.Drawing.Point(10, 18)
        Me.rdcustom.Name = "rdcustom"
        Me.rdcustom.Size = New System.Drawing.Size(150, 20)
        Me.rdcustom.Text = "Custom Message"
        '
        'grdmobilelist
        '
        Me.grdmobilelist.AllowUserToAddRows = False
        Me.grdmobilelist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdmobilelist.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column6, Me.Column3, Me.Column4, Me.Column5})
        Me.grdmobilelist.Location = New System.Drawing.Point(10, 130)
        Me.grdmobilelist.Name = "grdmobilelist"
        Me.grdmobilelist.Size = New System.Drawing.Size(637, 190)
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Width = 30
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Mobile Number"
        Me.Column2.Name = "Column2"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Result"
        Me.Column6.Name = "Column6"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Name"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Message"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Record"
        Me.Column5.Width = 50
        Me.Column5.Name = "Column5"
        '
        'lblrecords
        '
        Me.lblrecords.Location = New System.Drawing.Point(10, 325)
        Me.lblrecords.Name = "lblrecords"
        Me.lblrecords.Size = New System.Drawing.Size(150, 15)
        Me.lblrecords.Text = "0 Records"
        '
        'txtmessage
        '
        Me.txtmessage.Location = New System.Drawing.Point(10, 345)
        Me.txtmessage.Name = "txtmessage"
        Me.txtmessage.Size = New System.Drawing.Size(500, 115)
        Me.txtmessage.Multiline = True
        '
        'btnimport
        '
        Me.btnimport.Location = New System.Drawing.Point(520, 345)
        Me.btnimport.Name = "btnimport"
        Me.btnimport.Size = New System.Drawing.Size(127, 25)
        Me.btnimport.Text = "Message Library"
        Me.btnimport.UseVisualStyleBackColor = True
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(520, 405)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(127, 25)
        Me.btnadd.Text = "Add Numbers"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(520, 375)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 25)
        Me.Button1.Text = "Hindi Library"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnpreview
        '
        Me.btnpreview.Location = New System.Drawing.Point(520, 435)
        Me.btnpreview.Name = "btnpreview"
        Me.btnpreview.Size = New System.Drawing.Size(60, 25)
        Me.btnpreview.Text = "Preview"
        Me.btnpreview.UseVisualStyleBackColor = True
        '
        'btnsend
        '
        Me.btnsend.Location = New System.Drawing.Point(587, 435)
        Me.btnsend.Name = "btnsend"
        Me.btnsend.Size = New System.Drawing.Size(60, 25)
        Me.btnsend.Text = "Send"
        Me.btnsend.UseVisualStyleBackColor = True
        '
        'frmsendmsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.My.Resources.Resources.formsBackground
        Me.ClientSize = New System.Drawing.Size(657, 467)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grdmobilelist)
        Me.Controls.Add(Me.lblrecords)
        Me.Controls.Add(Me.txtmessage)
        Me.Controls.Add(Me.btnimport)
        Me.Controls.Add(Me.btnadd)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnpreview)
        Me.Controls.Add(Me.btnsend)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmsendmsg"
        Me.Text = "Send SMS"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.grdmobilelist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdcustom As System.Windows.Forms.RadioButton
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents grdmobilelist As System.Windows.Forms.DataGridView
    Friend WithEvents lblrecords As System.Windows.Forms.Label
    Friend WithEvents txtmessage As System.Windows.Forms.TextBox
    Friend WithEvents btnimport As System.Windows.Forms.Button
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbltemplate As System.Windows.Forms.Label
    Friend WithEvents cmbtemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lblfrom As System.Windows.Forms.Label
    Friend WithEvents dtfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblto As System.Windows.Forms.Label
    Friend WithEvents dtto As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnshow As System.Windows.Forms.Button
    Friend WithEvents chksignature As System.Windows.Forms.CheckBox
    Friend WithEvents btnpreview As System.Windows.Forms.Button
    Friend WithEvents btnsend As System.Windows.Forms.Button
End Class
End Namespace
