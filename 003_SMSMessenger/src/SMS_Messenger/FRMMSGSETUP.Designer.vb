Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmsgsetup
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmsgsetup))
        Me.gbmobilesetting = New System.Windows.Forms.GroupBox()
        Me.gbmobilesetting2 = New System.Windows.Forms.GroupBox()
        Me.chkmultimsg = New System.Windows.Forms.CheckBox()
        Me.chkdelreport = New System.Windows.Forms.CheckBox()
        Me.chkflashmsg = New System.Windows.Forms.CheckBox()
        Me.gbmobilesetting1 = New System.Windows.Forms.GroupBox()
        Me.cmbdevice = New System.Windows.Forms.ComboBox()
        Me.btndevicescan = New System.Windows.Forms.Button()
        Me.rdgsm = New System.Windows.Forms.RadioButton()
        Me.rdcdma = New System.Windows.Forms.RadioButton()
        Me.cmbcomports = New System.Windows.Forms.ComboBox()
        Me.btnscanports = New System.Windows.Forms.Button()
        Me.chkmobilesetting = New System.Windows.Forms.CheckBox()
        Me.gbgatewaysetting = New System.Windows.Forms.GroupBox()
        Me.cmbsendername = New System.Windows.Forms.ComboBox()
        Me.btnsendreq = New System.Windows.Forms.Button()
        Me.txtsendername = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkgatewaysetting = New System.Windows.Forms.CheckBox()
        Me.gbsignature = New System.Windows.Forms.GroupBox()
        Me.txtsignature = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.browsebtn3 = New System.Windows.Forms.Button()
        Me.txtcliapath = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.broswebtn2 = New System.Windows.Forms.Button()
        Me.txtdopath = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.browsebtn1 = New System.Windows.Forms.Button()
        Me.txtagentpath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cdtemplate = New System.Windows.Forms.OpenFileDialog()
        Me.MSCOMM = New AxMSCommLib.AxMSComm()
        Me.SmsWeb = New AxInetCtlsObjects.AxInet()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.gbmobilesetting.SuspendLayout()
        Me.gbmobilesetting2.SuspendLayout()
        Me.gbmobilesetting1.SuspendLayout()
        Me.gbgatewaysetting.SuspendLayout()
        Me.gbsignature.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.MSCOMM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmsWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbmobilesetting
        '
        Me.gbmobilesetting.BackColor = System.Drawing.Color.Transparent
        Me.gbmobilesetting.Controls.Add(Me.gbmobilesetting2)
        Me.gbmobilesetting.Controls.Add(Me.gbmobilesetting1)
        Me.gbmobilesetting.Controls.Add(Me.chkmobilesetting)
        Me.gbmobilesetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbmobilesetting.Location = New System.Drawing.Point(10, 35)
        Me.gbmobilesetting.Name = "gbmobilesetting"
        Me.gbmobilesetting.Size = New System.Drawing.Size(569, 108)
        Me.gbmobilesetting.TabIndex = 0
        Me.gbmobilesetting.TabStop = False
        '
        'gbmobilesetting2
        '
        Me.gbmobilesetting2.BackColor = System.Drawing.Color.Transparent
        Me.gbmobilesetting2.Controls.Add(Me.chkmultimsg)
        Me.gbmobilesetting2.Controls.Add(Me.chkdelreport)
        Me.gbmobilesetting2.Controls.Add(Me.chkflashmsg)
        Me.gbmobilesetting2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbmobilesetting2.Location = New System.Drawing.Point(16, 74)
        Me.gbmobilesetting2.Name = "gbmobilesetting2"
        Me.gbmobilesetting2.Size = New System.Drawing.Size(544, 29)
        Me.gbmobilesetting2.TabIndex = 10
        Me.gbmobilesetting2.TabStop = False
        '
        'chkmultimsg
        '
        Me.chkmultimsg.AutoSize = True
        Me.chkmultimsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmultimsg.Location = New System.Drawing.Point(19, 10)
        Me.chkmultimsg.Name = "chkmultimsg"
        Me.chkmultimsg.Size = New System.Drawing.Size(130, 17)
        Me.chkmultimsg.TabIndex = 6
        Me.chkmultimsg.Text = "Multipart message"
        Me.chkmultimsg.UseVisualStyleBackColor = True
        '
        'chkdelreport
        '
        Me.chkdelreport.AutoSize = True
        Me.chkdelreport.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdelreport.Location = New System.Drawing.Point(207, 10)
        Me.chkdelreport.Name = "chkdelreport"
        Me.chkdelreport.Size = New System.Drawing.Size(113, 17)
        Me.chkdelreport.TabIndex = 7
        Me.chkdelreport.Text = "Delivery report"
        Me.chkdelreport.UseVisualStyleBackColor = True
        '
        'chkflashmsg
        '
        Me.chkflashmsg.AutoSize = True
        Me.chkflashmsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkflashmsg.Location = New System.Drawing.Point(376, 10)
        Me.chkflashmsg.Name = "chkflashmsg"
        Me.chkflashmsg.Size = New System.Drawing.Size(108, 17)
        Me.chkflashmsg.TabIndex = 8
        Me.chkflashmsg.Text = "Flash Message"
        Me.chkflashmsg.UseVisualStyleBackColor = True
        '
        'gbmobilesetting1
        '
        Me.gbmobilesetting1.BackColor = System.Drawing.Color.Transparent
        Me.gbmobilesetting1.Controls.Add(Me.cmbdevice)
        Me.gbmobilesetting1.Controls.Add(Me.btndevicescan)
        Me.gbmobilesetting1.Controls.Add(Me.rdgsm)
        Me.gbmobilesetting1.Controls.Add(Me.rdcdma)
        Me.gbmobilesetting1.Controls.Add(Me.cmbcomports)
        Me.gbmobilesetting1.Controls.Add(Me.btnscanports)
        Me.gbmobilesetting1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbmobilesetting1.Location = New System.Drawing.Point(16, 13)
        Me.gbmobilesetting1.Margin = New System.Windows.Forms.Padding(0)
        Me.gbmobilesetting1.Name = "gbmobilesetting1"
        Me.gbmobilesetting1.Size = New System.Drawing.Size(545, 61)
        Me.gbmobilesetting1.TabIndex = 9
        Me.gbmobilesetting1.TabStop = False
        '
        'cmbdevice
        '
        Me.cmbdevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdevice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdevice.FormattingEnabled = True
        Me.cmbdevice.Location = New System.Drawing.Point(180, 12)
        Me.cmbdevice.Name = "cmbdevice"
        Me.cmbdevice.Size = New System.Drawing.Size(171, 21)
        Me.cmbdevice.TabIndex = 6
        Me.cmbdevice.Visible = False
        '
        'btndevicescan
        '
        Me.btndevicescan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btndevicescan.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndevicescan.Location = New System.Drawing.Point(451, 11)
        Me.btndevicescan.Name = "btndevicescan"
        Me.btndevicescan.Size = New System.Drawing.Size(76, 23)
        Me.btndevicescan.TabIndex = 7
        Me.btndevicescan.Text = "Scan Device"
        Me.btndevicescan.UseVisualStyleBackColor = True
        Me.btndevicescan.Visible = False
        '
        'rdgsm
        '
        Me.rdgsm.AutoSize = True
        Me.rdgsm.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdgsm.Location = New System.Drawing.Point(19, 14)
        Me.rdgsm.Name = "rdgsm"
        Me.rdgsm.Size = New System.Drawing.Size(112, 17)
        Me.rdgsm.TabIndex = 2
        Me.rdgsm.TabStop = True
        Me.rdgsm.Text = "Via GSM phone"
        Me.rdgsm.UseVisualStyleBackColor = True
        '
        'rdcdma
        '
        Me.rdcdma.AutoSize = True
        Me.rdcdma.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdcdma.Location = New System.Drawing.Point(19, 37)
        Me.rdcdma.Name = "rdcdma"
        Me.rdcdma.Size = New System.Drawing.Size(121, 17)
        Me.rdcdma.TabIndex = 3
        Me.rdcdma.TabStop = True
        Me.rdcdma.Text = "Via CDMA phone"
        Me.rdcdma.UseVisualStyleBackColor = True
        '
        'cmbcomports
        '
        Me.cmbcomports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcomports.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcomports.FormattingEnabled = True
        Me.cmbcomports.Location = New System.Drawing.Point(180, 35)
        Me.cmbcomports.Name = "cmbcomports"
        Me.cmbcomports.Size = New System.Drawing.Size(171, 21)
        Me.cmbcomports.TabIndex = 4
        '
        'btnscanports
        '
        Me.btnscanports.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnscanports.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnscanports.Location = New System.Drawing.Point(465, 34)
        Me.btnscanports.Name = "btnscanports"
        Me.btnscanports.Size = New System.Drawing.Size(62, 23)
        Me.btnscanports.TabIndex = 5
        Me.btnscanports.Text = "Scan Port"
        Me.btnscanports.UseVisualStyleBackColor = True
        '
        'chkmobilesetting
        '
        Me.chkmobilesetting.AutoSize = True
        Me.chkmobilesetting.BackColor = System.Drawing.Color.White
        Me.chkmobilesetting.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmobilesetting.Location = New System.Drawing.Point(12, -1)
        Me.chkmobilesetting.Margin = New System.Windows.Forms.Padding(0)
        Me.chkmobilesetting.Name = "chkmobilesetting"
        Me.chkmobilesetting.Size = New System.Drawing.Size(337, 17)
        Me.chkmobilesetting.TabIndex = 1
        Me.chkmobilesetting.Text = "Through a compatible Mobile Handset connected to PC"
        Me.chkmobilesetting.UseVisualStyleBackColor = False
        '
        'gbgatewaysetting
        '
        Me.gbgatewaysetting.BackColor = System.Drawing.Color.Transparent
        Me.gbgatewaysetting.Controls.Add(Me.cmbsendername)
        Me.gbgatewaysetting.Controls.Add(Me.btnsendreq)
        Me.gbgatewaysetting.Controls.Add(Me.txtsendername)
        Me.gbgatewaysetting.Controls.Add(Me.Label1)
        Me.gbgatewaysetting.Controls.Add(Me.chkgatewaysetting)
        Me.gbgatewaysetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbgatewaysetting.Location = New System.Drawing.Point(10, 147)
        Me.gbgatewaysetting.Name = "gbgatewaysetting"
        Me.gbgatewaysetting.Size = New System.Drawing.Size(568, 10)
        Me.gbgatewaysetting.TabIndex = 1
        Me.gbgatewaysetting.TabStop = False
        Me.gbgatewaysetting.Visible = False
        '
        'cmbsendername
        '
        Me.cmbsendername.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbsendername.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbsendername.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsendername.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsendername.FormattingEnabled = True
        Me.cmbsendername.Location = New System.Drawing.Point(242, 12)
        Me.cmbsendername.Name = "cmbsendername"
        Me.cmbsendername.Size = New System.Drawing.Size(125, 21)
        Me.cmbsendername.TabIndex = 10
        '
        'btnsendreq
        '
        Me.btnsendreq.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsendreq.Location = New System.Drawing.Point(442, 10)
        Me.btnsendreq.Name = "btnsendreq"
        Me.btnsendreq.Size = New System.Drawing.Size(101, 23)
        Me.btnsendreq.TabIndex = 11
        Me.btnsendreq.Text = "Get Sender Name"
        Me.btnsendreq.UseVisualStyleBackColor = True
        '
        'txtsendername
        '
        Me.txtsendername.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsendername.Location = New System.Drawing.Point(223, 12)
        Me.txtsendername.Name = "txtsendername"
        Me.txtsendername.Size = New System.Drawing.Size(124, 21)
        Me.txtsendername.TabIndex = 10
        Me.txtsendername.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(34, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Name for using as sender name"
        '
        'chkgatewaysetting
        '
        Me.chkgatewaysetting.AutoSize = True
        Me.chkgatewaysetting.BackColor = System.Drawing.Color.White
        Me.chkgatewaysetting.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgatewaysetting.Location = New System.Drawing.Point(12, -1)
        Me.chkgatewaysetting.Name = "chkgatewaysetting"
        Me.chkgatewaysetting.Size = New System.Drawing.Size(120, 17)
        Me.chkgatewaysetting.TabIndex = 9
        Me.chkgatewaysetting.Text = "Gateway Setting"
        Me.chkgatewaysetting.UseVisualStyleBackColor = False
        '
        'gbsignature
        '
        Me.gbsignature.BackColor = System.Drawing.Color.Transparent
        Me.gbsignature.Controls.Add(Me.txtsignature)
        Me.gbsignature.Controls.Add(Me.Label2)
        Me.gbsignature.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbsignature.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbsignature.Location = New System.Drawing.Point(11, 286)
        Me.gbsignature.Name = "gbsignature"
        Me.gbsignature.Size = New System.Drawing.Size(569, 39)
        Me.gbsignature.TabIndex = 4
        Me.gbsignature.TabStop = False
        '
        'txtsignature
        '
        Me.txtsignature.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsignature.Location = New System.Drawing.Point(285, 13)
        Me.txtsignature.Name = "txtsignature"
        Me.txtsignature.Size = New System.Drawing.Size(179, 21)
        Me.txtsignature.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(231, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Signature at the end of every message"
        '
        'btnsave
        '
        Me.btnsave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(492, 339)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 23)
        Me.btnsave.TabIndex = 21
        Me.btnsave.Text = "Save"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'PollTimer
        '
        Me.PollTimer.Interval = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(9, 157)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(571, 114)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "BLISS Database Setting"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.browsebtn3)
        Me.GroupBox2.Controls.Add(Me.txtcliapath)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.broswebtn2)
        Me.GroupBox2.Controls.Add(Me.txtdopath)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.browsebtn1)
        Me.GroupBox2.Controls.Add(Me.txtagentpath)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(555, 97)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        '
        'browsebtn3
        '
        Me.browsebtn3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.browsebtn3.Location = New System.Drawing.Point(478, 67)
        Me.browsebtn3.Name = "browsebtn3"
        Me.browsebtn3.Size = New System.Drawing.Size(59, 21)
        Me.browsebtn3.TabIndex = 17
        Me.browsebtn3.Text = "Browse"
        Me.browsebtn3.UseVisualStyleBackColor = True
        '
        'txtcliapath
        '
        Me.txtcliapath.Location = New System.Drawing.Point(211, 67)
        Me.txtcliapath.Name = "txtcliapath"
        Me.txtcliapath.Size = New System.Drawing.Size(254, 21)
        Me.txtcliapath.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(171, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "BLISS CLIA Advisor DB Path"
        '
        'broswebtn2
        '
        Me.broswebtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.broswebtn2.Location = New System.Drawing.Point(478, 39)
        Me.broswebtn2.Name = "broswebtn2"
        Me.broswebtn2.Size = New System.Drawing.Size(59, 21)
        Me.broswebtn2.TabIndex = 15
        Me.broswebtn2.Text = "Browse"
        Me.broswebtn2.UseVisualStyleBackColor = True
        '
        'txtdopath
        '
        Me.txtdopath.Location = New System.Drawing.Point(211, 39)
        Me.txtdopath.Name = "txtdopath"
        Me.txtdopath.Size = New System.Drawing.Size(253, 21)
        Me.txtdopath.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(161, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "BLISS DO Advisor DB Path"
        '
        'browsebtn1
        '
        Me.browsebtn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.browsebtn1.Location = New System.Drawing.Point(477, 13)
        Me.browsebtn1.Name = "browsebtn1"
        Me.browsebtn1.Size = New System.Drawing.Size(60, 22)
        Me.browsebtn1.TabIndex = 13
        Me.browsebtn1.Text = "Browse"
        Me.browsebtn1.UseVisualStyleBackColor = True
        '
        'txtagentpath
        '
        Me.txtagentpath.BackColor = System.Drawing.Color.White
        Me.txtagentpath.Location = New System.Drawing.Point(210, 14)
        Me.txtagentpath.Name = "txtagentpath"
        Me.txtagentpath.Size = New System.Drawing.Size(254, 21)
        Me.txtagentpath.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(176, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "BLISS Agent Advisor DB Path"
        '
        'MSCOMM
        '
        Me.MSCOMM.Enabled = True
        Me.MSCOMM.Location = New System.Drawing.Point(12, 350)
        Me.MSCOMM.Name = "MSCOMM"
        Me.MSCOMM.OcxState = CType(resources.GetObject("MSCOMM.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSCOMM.Size = New System.Drawing.Size(38, 38)
        Me.MSCOMM.TabIndex = 15
        Me.MSCOMM.Visible = False
        '
        'SmsWeb
        '
        Me.SmsWeb.Enabled = True
        Me.SmsWeb.Location = New System.Drawing.Point(56, 350)
        Me.SmsWeb.Name = "SmsWeb"
        Me.SmsWeb.OcxState = CType(resources.GetObject("SmsWeb.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SmsWeb.Size = New System.Drawing.Size(38, 38)
        Me.SmsWeb.TabIndex = 14
        Me.SmsWeb.Visible = False
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Location = New System.Drawing.Point(411, 338)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "User Info"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmmsgsetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.My.Resources.Resources.messsage_setup
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(605, 362)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SmsWeb)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.gbsignature)
        Me.Controls.Add(Me.gbgatewaysetting)
        Me.Controls.Add(Me.gbmobilesetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmmsgsetup"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmmsgsetup"
        Me.gbmobilesetting.ResumeLayout(False)
        Me.gbmobilesetting.PerformLayout()
        Me.gbmobilesetting2.ResumeLayout(False)
        Me.gbmobilesetting2.PerformLayout()
        Me.gbmobilesetting1.ResumeLayout(False)
        Me.gbmobilesetting1.PerformLayout()
        Me.gbgatewaysetting.ResumeLayout(False)
        Me.gbgatewaysetting.PerformLayout()
        Me.gbsignature.ResumeLayout(False)
        Me.gbsignature.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.MSCOMM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmsWeb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbmobilesetting As System.Windows.Forms.GroupBox
    Friend WithEvents gbgatewaysetting As System.Windows.Forms.GroupBox
    Friend WithEvents chkmobilesetting As System.Windows.Forms.CheckBox
    Friend WithEvents rdcdma As System.Windows.Forms.RadioButton
    Friend WithEvents rdgsm As System.Windows.Forms.RadioButton
    Friend WithEvents chkgatewaysetting As System.Windows.Forms.CheckBox
    Friend WithEvents gbsignature As System.Windows.Forms.GroupBox
    Friend WithEvents btnscanports As System.Windows.Forms.Button
    Friend WithEvents cmbcomports As System.Windows.Forms.ComboBox
    Friend WithEvents chkflashmsg As System.Windows.Forms.CheckBox
    Friend WithEvents chkdelreport As System.Windows.Forms.CheckBox
    Friend WithEvents chkmultimsg As System.Windows.Forms.CheckBox
    Friend WithEvents gbmobilesetting2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbmobilesetting1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsendername As System.Windows.Forms.TextBox
    Friend WithEvents btnsendreq As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsignature As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents cmbsendername As System.Windows.Forms.ComboBox
    Friend WithEvents SmsWeb As AxInetCtlsObjects.AxInet
    Friend WithEvents MSCOMM As AxMSCommLib.AxMSComm
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents cmbdevice As System.Windows.Forms.ComboBox
    Friend WithEvents btndevicescan As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdtemplate As System.Windows.Forms.DataGridView
    Friend WithEvents cdtemplate As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents browsebtn3 As System.Windows.Forms.Button
    Friend WithEvents txtcliapath As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents broswebtn2 As System.Windows.Forms.Button
    Friend WithEvents txtdopath As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents browsebtn1 As System.Windows.Forms.Button
    Friend WithEvents txtagentpath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
End Namespace
