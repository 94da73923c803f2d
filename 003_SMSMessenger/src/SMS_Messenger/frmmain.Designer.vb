Namespace SMS_Messenger
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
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
        Me.pnp = New System.Windows.Forms.Panel
        Me.pnp1 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnp2 = New System.Windows.Forms.Panel
        Me.pnp3 = New System.Windows.Forms.Panel
        Me.lbltitle = New System.Windows.Forms.Label
        Me.btnsend = New System.Windows.Forms.Button
        Me.btnmerge = New System.Windows.Forms.Button
        Me.btnsetup = New System.Windows.Forms.Button
        Me.btnusage = New System.Windows.Forms.Button
        Me.btnrecharge = New System.Windows.Forms.Button
        Me.btnappointment = New System.Windows.Forms.Button
        Me.btnabout = New System.Windows.Forms.Button
        Me.pnp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnp
        '
        Me.pnp.Location = New System.Drawing.Point(192, 150)
        Me.pnp.Name = "pnp"
        Me.pnp.Size = New System.Drawing.Size(657, 467)
        Me.pnp.TabIndex = 10
        '
        'pnp1
        '
        Me.pnp1.Controls.Add(Me.Label2)
        Me.pnp1.Location = New System.Drawing.Point(0, 640)
        Me.pnp1.Name = "pnp1"
        Me.pnp1.Size = New System.Drawing.Size(860, 30)
        Me.pnp1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Visible = False
        '
        'pnp2
        '
        Me.pnp2.Location = New System.Drawing.Point(192, 150)
        Me.pnp2.Name = "pnp2"
        Me.pnp2.Size = New System.Drawing.Size(657, 467)
        Me.pnp2.TabIndex = 12
        Me.pnp2.Visible = False
        '
        'pnp3
        '
        Me.pnp3.Location = New System.Drawing.Point(192, 150)
        Me.pnp3.Name = "pnp3"
        Me.pnp3.Size = New System.Drawing.Size(657, 467)
        Me.pnp3.TabIndex = 13
        Me.pnp3.Visible = False
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitle.Location = New System.Drawing.Point(12, 40)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(200, 29)
        Me.lbltitle.TabIndex = 14
        Me.lbltitle.Text = "SMS Messenger"
        '
        'btnsend
        '
        Me.btnsend.Location = New System.Drawing.Point(12, 150)
        Me.btnsend.Name = "btnsend"
        Me.btnsend.Size = New System.Drawing.Size(168, 36)
        Me.btnsend.TabIndex = 0
        Me.btnsend.Text = "Send SMS"
        Me.btnsend.UseVisualStyleBackColor = True
        '
        'btnmerge
        '
        Me.btnmerge.Location = New System.Drawing.Point(12, 195)
        Me.btnmerge.Name = "btnmerge"
        Me.btnmerge.Size = New System.Drawing.Size(168, 36)
        Me.btnmerge.TabIndex = 1
        Me.btnmerge.Text = "Message Merge"
        Me.btnmerge.UseVisualStyleBackColor = True
        '
        'btnsetup
        '
        Me.btnsetup.Location = New System.Drawing.Point(12, 240)
        Me.btnsetup.Name = "btnsetup"
        Me.btnsetup.Size = New System.Drawing.Size(168, 36)
        Me.btnsetup.TabIndex = 2
        Me.btnsetup.Text = "Message Setup"
        Me.btnsetup.UseVisualStyleBackColor = True
        '
        'btnusage
        '
        Me.btnusage.Location = New System.Drawing.Point(12, 285)
        Me.btnusage.Name = "btnusage"
        Me.btnusage.Size = New System.Drawing.Size(168, 36)
        Me.btnusage.TabIndex = 3
        Me.btnusage.Text = "Message Usage Details"
        Me.btnusage.UseVisualStyleBackColor = True
        '
        'btnrecharge
        '
        Me.btnrecharge.Location = New System.Drawing.Point(12, 330)
        Me.btnrecharge.Name = "btnrecharge"
        Me.btnrecharge.Size = New System.Drawing.Size(168, 36)
        Me.btnrecharge.TabIndex = 4
        Me.btnrecharge.Text = "Check Recharge"
        Me.btnrecharge.UseVisualStyleBackColor = True
        '
        'btnappointment
        '
        Me.btnappointment.Location = New System.Drawing.Point(12, 375)
        Me.btnappointment.Name = "btnappointment"
        Me.btnappointment.Size = New System.Drawing.Size(168, 36)
        Me.btnappointment.TabIndex = 5
        Me.btnappointment.Text = "Appointments"
        Me.btnappointment.UseVisualStyleBackColor = True
        '
        'btnabout
        '
        Me.btnabout.Location = New System.Drawing.Point(12, 420)
        Me.btnabout.Name = "btnabout"
        Me.btnabout.Size = New System.Drawing.Size(168, 36)
        Me.btnabout.TabIndex = 6
        Me.btnabout.Text = "About"
        Me.btnabout.UseVisualStyleBackColor = True
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 672)
        Me.Controls.Add(Me.pnp3)
        Me.Controls.Add(Me.pnp2)
        Me.Controls.Add(Me.pnp)
        Me.Controls.Add(Me.pnp1)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.btnsend)
        Me.Controls.Add(Me.btnmerge)
        Me.Controls.Add(Me.btnsetup)
        Me.Controls.Add(Me.btnusage)
        Me.Controls.Add(Me.btnrecharge)
        Me.Controls.Add(Me.btnappointment)
        Me.Controls.Add(Me.btnabout)
        Me.Name = "frmmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS Messenger"
        Me.pnp1.ResumeLayout(False)
        Me.pnp1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnp As System.Windows.Forms.Panel
    Friend WithEvents pnp1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnp2 As System.Windows.Forms.Panel
    Friend WithEvents pnp3 As System.Windows.Forms.Panel
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents btnsend As System.Windows.Forms.Button
    Friend WithEvents btnmerge As System.Windows.Forms.Button
    Friend WithEvents btnsetup As System.Windows.Forms.Button
    Friend WithEvents btnusage As System.Windows.Forms.Button
    Friend WithEvents btnrecharge As System.Windows.Forms.Button
    Friend WithEvents btnappointment As System.Windows.Forms.Button
    Friend WithEvents btnabout As System.Windows.Forms.Button
End Class
End Namespace
