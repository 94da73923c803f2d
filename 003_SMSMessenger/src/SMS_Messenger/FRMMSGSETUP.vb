' Loads, edits and saves the messaging setup: the device choice (a GSM device or a serial port),
' message options, sender name, signature and three template database paths. Form load fills the
' controls from the MESSAGESETUP table and from the template paths in CUSTOMTEMPLATE. The save
' button writes them back, either as an insert or as an unfiltered update, and then runs six
' template path updates. Port scanning opens serial ports 1 to 7 and sends AT commands.
' WaitForResponse and PollTimer_Tick share the buffer and TimeElapsed fields to catch an OK reply
' or give up. Sender names are fetched or requested over web calls, and the reqsend value set
' there decides what a save records for a requested name.
Imports System.IO
Imports System

Namespace SMS_Messenger
Public Class frmmsgsetup
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Every database read and write on this form goes through this one helper instance, and so do
    ''' the URL encoding and one web call.
    ''' </summary>
    Dim cl As New DataExportHelper
    ''' <summary>
    ''' Collects the serial input across polling passes so that an "OK" split over two reads is
    ''' still found.
    ''' </summary>
    Dim buffer As String
    Dim myport As Integer
    ''' <summary>
    ''' The tick count is shared between PollTimer_Tick, which raises it, and WaitForResponse, which
    ''' resets and reads it.
    ''' </summary>
    Dim TimeElapsed As Integer
    Dim flag As String
    Private Sub frmmsgsetup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' ASCII 13 is Enter, so pressing Enter moves focus forward the way Tab does.
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub frmmsgsetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ds As New DataSet
        Dim i As Integer
        Dim ds1 As New DataSet
        Try
            ' Reads every MESSAGESETUP row with an empty filter, together with the distinct
            ' template paths whose Flag is A, D or C.
            ds = cl.DSecond("*", "MESSAGESETUP", "")
            ds1 = cl.DSecond("Distinct(Templatepath)", "CUSTOMTEMPLATE", "Flag in('A' ,'D','C')")
            If ds.Tables(0).Rows.Count <> 0 Then
                ' Each row sets checks and choices in turn, so the last row wins for the boxes.
                ' Combo items pile up, one per row.
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    ' Columns are read by position, so the load depends on the column order in
                    ' MESSAGESETUP. The value is compared as the text "True", so a stored False
                    ' leaves the box as the designer set it.
                    If ds.Tables(0).Rows(i).Item(0) = "True" Then
                        chkmobilesetting.Checked = True
                    End If
                    If ds.Tables(0).Rows(i).Item(3) = "True" Then
                        ' Checking a radio here also raises its CheckedChanged handler. The
                        ' visibility lines below repeat that handler's effect.
                        rdgsm.Checked = True
                        cmbdevice.Visible = True
                        btndevicescan.Visible = True
                        cmbcomports.Visible = False
                        btnscanports.Visible = False
                    End If
                    If ds.Tables(0).Rows(i).Item(4) = "True" Then
                        rdcdma.Checked = True
                        cmbcomports.Visible = True
                        btnscanports.Visible = True
                        cmbdevice.Visible = False
                        btndevicescan.Visible = False
                    End If
                    If Not IsDBNull(ds.Tables(0).Rows(i).Item(5)) Or ds.Tables(0).Rows(i).Item(5).Equals("") Then
                        ' Whether the stored value goes to the port list or the device list
                        ' depends on which radio the earlier columns of this row checked.
                        If rdcdma.Checked Then
                            cmbcomports.Items.Add(ds.Tables(0).Rows(i).Item(5))
                            cmbcomports.SelectedIndex = 0
                        ElseIf rdgsm.Checked Then
                            cmbdevice.Items.Add(ds.Tables(0).Rows(i).Item(5))
                            cmbdevice.SelectedIndex = 0
                        End If
                    End If
                    If ds.Tables(0).Rows(i).Item(6) = "True" Then
                        chkmultimsg.Checked = True
                    End If
                    If ds.Tables(0).Rows(i).Item(7) = "True" Then
                        chkdelreport.Checked = True
                    End If
                    If ds.Tables(0).Rows(i).Item(8) = "True" Then
                        chkflashmsg.Checked = True
                    End If
                    If ds.Tables(0).Rows(i).Item(9) = "True" Then
                        chkgatewaysetting.Checked = True
                    End If
                    ' The Enabled tests use the group state at this point. The evaluation block at
                    ' the end of the load runs later and may disable the groups.
                    If gbgatewaysetting.Enabled = True Then
                        If Not IsDBNull(ds.Tables(0).Rows(i).Item(10)) Or ds.Tables(0).Rows(i).Item(10).Equals("") Then
                            cmbsendername.Items.Add(ds.Tables(0).Rows(i).Item(10))
                            cmbsendername.SelectedIndex = 0
                        End If
                    End If
                    If gbsignature.Enabled = True Then
                        ' A null signature becomes an empty box instead of raising an error.
                        txtsignature.Text = IIf(IsDBNull(ds.Tables(0).Rows(i).Item(13)), "", ds.Tables(0).Rows(i).Item(13))
                    End If
                Next
            End If
            If ds1.Tables(0).Rows.Count <> 0 Then
                For i = 0 To ds1.Tables(0).Rows.Count - 1
                    If Not IsDBNull(ds1.Tables(0).Rows(i).Item("Templatepath")) Then
                        ' InStr with CompareMethod.Text is a case-insensitive substring test, and
                        ' any nonzero position counts as a match. A path containing none of the
                        ' three fragments is ignored. When two paths match the same fragment, the
                        ' later row overwrites the box.
                        If InStr(CStr(ds1.Tables(0).Rows(i).Item("Templatepath")), "LIC.mdb", CompareMethod.Text) Then
                            txtagentpath.Text = CStr(ds1.Tables(0).Rows(i).Item("Templatepath"))
                        ElseIf InStr(CStr(ds1.Tables(0).Rows(i).Item("Templatepath")), "LicDO.mdb", CompareMethod.Text) Then
                            txtdopath.Text = CStr(ds1.Tables(0).Rows(i).Item("Templatepath"))
                        ElseIf InStr(CStr(ds1.Tables(0).Rows(i).Item("Templatepath")), "LICCLIA.mdb", CompareMethod.Text) Then
                            txtcliapath.Text = CStr(ds1.Tables(0).Rows(i).Item("Templatepath"))
                        End If
                    End If
                Next i
            End If
            ' In evaluation mode this runs after the stored values are loaded, so it replaces any
            ' saved signature with the demo text and locks the gateway and signature groups.
            If evaluation = True Then
                gbgatewaysetting.Enabled = False
                cmbsendername.Visible = True
                txtsignature.Text = "Demo Message From SMS Messenger"
                gbsignature.Enabled = False
            ElseIf evaluation = False Then
            End If
        Catch ex As Exception
            ' Any failure while loading only shows its message, so controls after the failing step
            ' keep their designer state.
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub chkmobilesetting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkmobilesetting.CheckedChanged
        If chkmobilesetting.Checked = True Then
            gbmobilesetting1.Enabled = True
            gbmobilesetting2.Enabled = True
        Else
            ' Clearing the checked radio also fires its CheckedChanged handler. For CDMA that
            ' hides the port combo and scan button.
            If rdgsm.Checked = True Then
                rdgsm.Checked = False
            ElseIf rdcdma.Checked = True Then
                rdcdma.Checked = False
            End If
            gbmobilesetting1.Enabled = False
            gbmobilesetting2.Enabled = False
        End If
    End Sub
    Private Sub rdcdma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdcdma.CheckedChanged
        If rdcdma.Checked = True Then
            cmbcomports.Visible = True
            btnscanports.Visible = True
            cmbdevice.Visible = False
            btndevicescan.Visible = False
        Else
            cmbcomports.Visible = False
            btnscanports.Visible = False
        End If
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim ds As New DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The row count picks between an insert for an empty table and an update with an empty
            ' filter, which rewrites every existing row.
            ds = cl.DSecond("*", "MESSAGESETUP", "")
            If ds.Tables(0).Rows.Count = 0 Then
                ' Each IIf yields a Boolean, and concatenation turns it into the text True or
                ' False. With GSM checked the values begin like True,True,False,'device text'.
                ' Text values have every apostrophe doubled, so a'b is stored as a''b inside the
                ' quotes.
                cl.Insertrec("MOBILESELECT,GSM,CDMA,COMPORT,MULTIPART,DELIVERYREPORT,FLASHMESSAGE,GATEWAYSETTING,SENDERNAME,REQUESTSEND,REQUESTEDNAME,SENDERSIGN", "MESSAGESETUP", _
                            "" & IIf(chkmobilesetting.Checked = True, True, False) & "," & _
                            IIf(rdgsm.Checked = True, True, False) & "," & _
                            IIf(rdcdma.Checked = True, True, False) & ",'" & _
                            IIf(rdgsm.Checked = True, cmbdevice.Text.Replace("'", "''"), cmbcomports.Text.Replace("'", "''")) & "'," & _
                            IIf(chkmultimsg.Checked = True, True, False) & "," & _
                            IIf(chkdelreport.Checked = True, True, False) & "," & _
                            IIf(chkflashmsg.Checked = True, True, False) & "," & _
                            IIf(chkgatewaysetting.Checked = True, True, False) & ",'" & _
                            IIf(chkgatewaysetting.Enabled = True, IIf(chkgatewaysetting.Checked = True, IIf(cmbsendername.Visible = True, cmbsendername.Text.Replace("'", "''"), ""), ""), "") & "'," & _
                            IIf(chkgatewaysetting.Enabled = True, IIf(chkgatewaysetting.Checked = True, IIf(txtsendername.Visible = True, IIf(reqsend = True, True, False), False), False), False) & ",'" & _
                            IIf(chkgatewaysetting.Enabled = True, IIf(chkgatewaysetting.Checked = True, IIf(txtsendername.Visible = True, IIf(reqsend = True, txtsendername.Text.Replace("'", "''"), ""), ""), ""), "") & "','" & _
                            IIf(gbsignature.Enabled = True, IIf(txtsignature.Text <> "", txtsignature.Text.Replace("'", "''"), ""), "") & "'", _
                            "")
            Else
                ' COMPORT takes the device combo text when GSM is checked and the port combo text
                ' otherwise, even when neither radio is checked. SENDERNAME is filled only when
                ' the gateway box is enabled and checked and the combo is visible. REQUESTSEND and
                ' REQUESTEDNAME also need the sender text box visible and reqsend true.
                cl.DFourth("MOBILESELECT=" & IIf(chkmobilesetting.Checked = True, True, False) & "," & _
                                         "GSM=" & IIf(rdgsm.Checked = True, True, False) & "," & _
                                         "CDMA=" & IIf(rdcdma.Checked = True, True, False) & "," & _
                                         "COMPORT='" & IIf(rdgsm.Checked = True, cmbdevice.Text.Replace("'", "''"), cmbcomports.Text.Replace("'", "''")) & "'," & _
                                         "MULTIPART=" & IIf(chkmultimsg.Checked = True, True, False) & "," & _
                                         "DELIVERYREPORT=" & IIf(chkdelreport.Checked = True, True, False) & "," & _
                                         "FLASHMESSAGE=" & IIf(chkflashmsg.Checked = True, True, False) & "," & _
                                         "GATEWAYSETTING=" & IIf(chkgatewaysetting.Checked = True, True, False) & "," & _
                                         "SENDERNAME='" & IIf(chkgatewaysetting.Enabled = True, IIf(chkgatewaysetting.Checked = True, IIf(cmbsendername.Visible = True, cmbsendername.Text.Replace("'", "''"), ""), ""), "") & "'," & _
                                         "REQUESTSEND=" & IIf(chkgatewaysetting.Enabled = True, IIf(chkgatewaysetting.Checked = True, IIf(txtsendername.Visible = True, IIf(reqsend = True, True, False), False), False), False) & "," & _
                                         "REQUESTEDNAME='" & IIf(chkgatewaysetting.Enabled = True, IIf(chkgatewaysetting.Checked = True, IIf(txtsendername.Visible = True, IIf(reqsend = True, txtsendername.Text.Replace("'", "''"), ""), ""), ""), "") & "'," & _
                                         "SENDERSIGN='" & IIf(gbsignature.Enabled = True, IIf(txtsignature.Text <> "", txtsignature.Text.Replace("'", "''"), ""), "") & "'", "MESSAGESETUP", "")
            End If
            ' Blocks the UI thread for one second between the setup write and the template path
            ' writes.
            Threading.Thread.Sleep(1000)
            Dim saved As Boolean = False
            ' The paths are grouped by fixed TemplateID sets, and one text box feeds each set in
            ' both CUSTOMTEMPLATE and TEMPLATE. VB's And does not short-circuit, so all six
            ' updates run even after one returns False.
            saved = cl.DFourth("TemplatePath='" & txtagentpath.Text.Replace("'", "''") & "'", "CUSTOMTEMPLATE", "TemplateID in (1,2,3,4,5,6,7,8,9,30,31,34,35,36,37)")
            saved = saved And cl.DFourth("TemplatePath='" & txtdopath.Text.Replace("'", "''") & "'", "CUSTOMTEMPLATE", "TemplateID in (10,11,12,13,14,15,16,17,18,19,32)")
            saved = saved And cl.DFourth("TemplatePath='" & txtcliapath.Text.Replace("'", "''") & "'", "CUSTOMTEMPLATE", "TemplateID in (20,21,22,23,24,25,26,27,28,29,33)")

            saved = saved And cl.DFourth("TemplatePath='" & txtagentpath.Text.Replace("'", "''") & "'", "TEMPLATE", "TemplateID in (1,2,3,4,5,6,7,8,9,30,31,34,35,36,37)")
            saved = saved And cl.DFourth("TemplatePath='" & txtdopath.Text.Replace("'", "''") & "'", "TEMPLATE", "TemplateID in (10,11,12,13,14,15,16,17,18,19,32)")
            saved = saved And cl.DFourth("TemplatePath='" & txtcliapath.Text.Replace("'", "''") & "'", "TEMPLATE", "TemplateID in (20,21,22,23,24,25,26,27,28,29,33)")

            ' A path that could not be stored is reported instead of the saved message.
            If saved Then
                MsgBox("Setting Saved Succesfully !", MsgBoxStyle.Information, "SMS MESSENGER")
            Else
                MsgBox("Sorry for inconvenience,please try again later !", MsgBoxStyle.Information, "SMS MESSENGER")
            End If
            ' The cursor is reset on both the success path and the exception path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnsendreq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsendreq.Click
        Dim reply As String
        Dim usercode As String = ""
        Dim senderids() As String
        Dim i As Integer
        Dim xmlDoc As New Xml.XmlDataDocument
        Dim xmlnode As Xml.XmlNodeList
        Dim node As Xml.XmlNode
        ' The user code comes from the SETTINGS section of settings.ini in the application folder.
        usercode = regis.ReadINI("SETTINGS", "UserCode", GetAppPath() & "\settings.ini")
        ' A visible sender text box means a new name is being requested. Otherwise the button
        ' fetches the existing names.
        If txtsendername.Visible = True Then
            ' reqsend is set before the empty check, so a later save can record REQUESTSEND as
            ' true even when no request was sent.
            reqsend = True
            If txtsendername.Text = "" Then
                MsgBox("Enter Sender Name !", MsgBoxStyle.Information, "SMS MESSENGER")
                txtsendername.Focus()
            Else
                reply = RunWebFunction("RequestSenderId.asp?&USERCODE=" & usercode & "&SenderID=" & cl.URLEncode(txtsendername.Text) & "", False)
                ' Only the first four characters are checked, so a reply of True followed by more
                ' text counts as success. Mid does not fail on a shorter reply.
                If Mid(reply, 1, 4) = "True" Then
                    MsgBox("Sender Name request Send Successfully ! It will take 24-48 hrs. for processing.", MsgBoxStyle.Information, "SMS MESSENGER")
                Else
                    MsgBox("Sorry for inconvenience,please try again later !", MsgBoxStyle.Information, "SMS MESSENGER")
                End If
            End If
        Else
            Me.Cursor = Cursors.WaitCursor
            If btnsendreq.Text = "Get Sender Name" Then
                ' This branch builds its request from strUserCode, not from the usercode read from
                ' the ini file above.
                Dim st As String = "ALBEZO RT.SenderId,UserCode=" & strUserCode
                Dim webres As String = cl.RunWebFunction(st, True)
                Try
                    If webres <> "" Then
                        ' A reply such as True,AB,CD splits into True, AB and CD. The True entry
                        ' is skipped, so the combo gets AB and CD. A non-empty reply shorter than
                        ' four characters throws here and ends in the Catch message.
                        If webres.Substring(0, 4) = "True" Then
                            senderids = webres.Split(",")
                            cmbsendername.Items.Clear()
                            For i = 0 To senderids.Length - 1
                                If senderids(i) <> "True" Then
                                    cmbsendername.Items.Add(senderids(i))
                                End If
                            Next
                            cmbsendername.SelectedIndex = 0
                        End If
                        cmbsendername.SelectedIndex = 0
                    End If
                Catch ex As Exception
                    MsgBox("Sorry for inconvenience,please try again later !", MsgBoxStyle.Information, "SMS MESSENGER")
                End Try
            End If
            Me.Cursor = Cursors.Default
            ' After a fetch reqsend is false, so a later save stores no requested name.
            reqsend = False
        End If
    End Sub

    Private Sub btnscanports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnscanports.Click
        Dim i As Integer
        ' The list is cleared first, so it shows only ports that answered during this scan.
        cmbcomports.Items.Clear()
        For i = 1 To 7
            Call scanport(i)
        Next i
        If cmbcomports.Items.Count > 0 Then
            cmbcomports.SelectedIndex = 0
        End If
    End Sub
    Private Sub scanport(ByVal port As Integer)
        ' Any error resumes at the statement after the failing one, so a port that cannot be
        ' opened does not stop the scan of the other ports.
        On Error GoTo L1
        ' The poll timer is stopped here because WaitForResponse restarts it and resets the tick
        ' count for each command.
        PollTimer.Enabled = False
        If MSCOMM.PortOpen = True Then
            MSCOMM.PortOpen = False
        End If
        MSCOMM.CommPort = port
        ' 19200 baud, no parity, 8 data bits and 1 stop bit. InputLen 0 makes each Input read
        ' return everything waiting.
        MSCOMM.Settings = "19200,N,8,1"
        MSCOMM.InputLen = 0
        MSCOMM.PortOpen = True
        ' The port is listed only when both ATI1 and ATI4, each ended with a carriage return, get
        ' an OK within the wait.
        MSCOMM.Output = "ATI1" & Chr(13)
        Me.Cursor = Cursors.WaitCursor
        If WaitForResponse(1) = False Then GoTo L0
        MSCOMM.Output = "ATI4" & Chr(13)
        Me.Cursor = Cursors.WaitCursor
        If WaitForResponse(1) = False Then GoTo L0
        Me.Cursor = Cursors.Default
        Me.Enabled = True
        MSCOMM.PortOpen = False
        ' Str puts a leading space before a positive number, so port 3 is listed as COM followed
        ' by two spaces and 3.
        cmbcomports.Items.Add("COM " & Str(port))
        Exit Sub
' Reached when either command gets no OK. The port is closed and nothing is added.
L0:
        Me.Cursor = Cursors.Default
        MSCOMM.PortOpen = False
L1:
        Resume Next
    End Sub
    ''' <summary>
    ''' Polls the port until "OK" appears anywhere in the collected input, or until more than maxticks
    ''' timer ticks pass. With the 1000 ms interval and maxticks = 1, the timeout comes at the second tick,
    ''' about 2 seconds.
    ''' </summary>
    Private Function WaitForResponse(ByVal maxticks As Integer) As Boolean
        ' The buffer and tick count are reset on each call, so the input from one command never
        ' satisfies the next.
        buffer = ""
        WaitForResponse = False
        TimeElapsed = 0
        PollTimer.Enabled = True
        While True
            ' DoEvents lets PollTimer's Tick run on this UI thread. Without it TimeElapsed would
            ' never change and the loop would only end on an OK.
            Application.DoEvents()
            buffer = buffer & MSCOMM.Input
            If Len(buffer) Then
                If InStr(1, buffer, "OK") Then
                    WaitForResponse = True
                    PollTimer.Enabled = False
                    TimeElapsed = 0
                    Exit While
                End If
            End If
            If TimeElapsed > maxticks Then
                PollTimer.Enabled = False
                Exit Function
            End If
        End While
    End Function

    ''' <summary>
    ''' The tick only counts. WaitForResponse turns the timer on and off and reads the count.
    ''' </summary>
    Private Sub PollTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollTimer.Tick
        TimeElapsed = TimeElapsed + 1
    End Sub

    Private Sub rdgsm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdgsm.CheckedChanged
        ' There is no branch for unchecking. The device controls are hidden only when CDMA becomes
        ' checked.
        If rdgsm.Checked = True Then
            cmbdevice.Visible = True
            btndevicescan.Visible = True
            cmbcomports.Visible = False
            btnscanports.Visible = False
        End If
    End Sub
    Private Sub btndevicescan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndevicescan.Click
        Dim dcount As Long = 0
        Dim mgsm As ASmsCtrl.GsmOut = New ASmsCtrl.GsmOutClass
        Dim mconstants As ASmsCtrl.Constants = New ASmsCtrl.ConstantsClass
        Dim mgsmin As ASmsCtrl.GsmIn = New ASmsCtrl.GsmInClass
        Dim i As Integer = 0
        Try
            ' Activation, device count and listing all run inside the Try, so a failure in any of
            ' them shows the same message.
            mgsm.Activate("YOUR-ASMSCTRL-LICENSE-KEY")
            Me.Cursor = Cursors.WaitCursor
            dcount = mgsm.GetDeviceCount()
            cmbdevice.Items.Clear()
            ' Device indexes start at zero, so a count of 3 asks for devices 0, 1 and 2.
            For i = 0 To dcount - 1
                cmbdevice.Items.Add(mgsm.GetDevice(i))
            Next
            ' With zero devices the list is empty, and setting index 0 throws, which the Catch
            ' reports as no device found.
            cmbdevice.SelectedIndex = 0
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox("No Device Found.", MsgBoxStyle.Critical, "Error!")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub browsebtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browsebtn1.Click
        With cdtemplate
            flag = 1
            .Title = "Access file only"
            ' The filter limits the dialog to files whose names end with this pattern. Only the
            ' chosen file's full path goes into the text box, and it is stored when Save is
            ' clicked.
            .Filter = "Access Databases| *LIC.mdb"
            If .ShowDialog() = DialogResult.OK Then
                txtagentpath.Text = cdtemplate.FileName
            End If
        End With
    End Sub

    Private Sub broswebtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles broswebtn2.Click
        With cdtemplate
            flag = 2
            .Title = "Access file only"
            .Filter = "Access Databases| *LicDO.mdb"
            If .ShowDialog() = DialogResult.OK Then
                txtdopath.Text = cdtemplate.FileName
            End If
        End With
    End Sub

    Private Sub browsebtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browsebtn3.Click
        With cdtemplate
            flag = 3
            .Title = "Access file only"
            .Filter = "Access Databases| *Licclia.mdb"
            If .ShowDialog() = DialogResult.OK Then
                txtcliapath.Text = cdtemplate.FileName
            End If
        End With

    End Sub
    Private Sub browsebtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With cdtemplate
            flag = 4
            .Title = "Access file only"
            .Filter = "Access Databases| *wmis.mdb"
        End With
    End Sub

    Private Sub txtagentpath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtagentpath.TextChanged
        Try
            flag = 1
        Catch ex As Exception
        End Try

    End Sub

    Private Sub txtdopath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdopath.TextChanged
        Try
            flag = 2
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        ' Moves the main form's pnp panel back to the apporgxloc and apporgyloc coordinates before
        ' u_Details is passed to addforms.
        frmmain.pnp.Location = New Point(CInt(apporgxloc), CInt(apporgyloc))
        cl.addforms(u_Details)
        Me.Cursor = Cursors.Default
    End Sub
End Class
End Namespace
