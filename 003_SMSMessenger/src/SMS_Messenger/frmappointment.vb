' Manages appointments kept in the APPOINT table and, when the mobile alert box is ticked,
' schedules one SMS reminder before saving. Loading the form deletes past appointments and fills
' the grid. New or Edit unlocks the inputs. Save then validates, may send, inserts or updates the
' row, and reloads the grid. The editmode flag and appid value carry the record chosen by Edit
' into Save, which updates that record and otherwise inserts a new one.
Namespace SMS_Messenger
Public Class frmappointment
    ''' <summary>
    ''' Every database query, purge, save and web call on this form goes through this one helper
    ''' instance.
    ''' </summary>
    Dim cl As New DataExportHelper
    Dim sendsms As New com.garlevan1.SendSms
    Dim smscred As New com.garlevan2.Smscredits
    Private Sub frmappointment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        Try
            btnsave.Enabled = False
            btncancel.Enabled = False
            gbappdetails.Enabled = False
            gbappointment.Enabled = False
            btnnew.Focus()
            ' Both times start at the moment the form opened, as ToLongTimeString renders it.
            apptime.Text = Date.Now.ToLongTimeString
            alerttime.Text = Date.Now.ToLongTimeString
            cmbapptype.SelectedIndex = 0
            ' Every load deletes appointments dated before today. The date in the condition is
            ' a date literal, #MM/dd/yyyy#.
            cl.clearlist("APPOINT", "AP_DATE<#" & Format(Date.Today, "MM\/dd\/yyyy") & "#")

            ' Rows come newest date first. Grid column 9 receives AP_ID, which Edit and Delete
            ' read back to find the record. When the table is empty the grid is left untouched.
            ds = cl.DSecond("*", "APPOINT order by AP_DATE desc", "")
            Dim i As Integer
            If ds.Tables(0).Rows.Count > 0 Then
                grdapp.Rows.Clear()
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    grdapp.Rows.Add()
                    grdapp.Rows(i).Cells(0).Value = ds.Tables(0).Rows(i).Item("AP_DATE")
                    grdapp.Rows(i).Cells(1).Value = ds.Tables(0).Rows(i).Item("AP_TIME")
                    grdapp.Rows(i).Cells(2).Value = ds.Tables(0).Rows(i).Item("ALERT")
                    grdapp.Rows(i).Cells(3).Value = ds.Tables(0).Rows(i).Item("ALERTeSMS")
                    grdapp.Rows(i).Cells(4).Value = ds.Tables(0).Rows(i).Item("ALERT_DATE")
                    grdapp.Rows(i).Cells(5).Value = ds.Tables(0).Rows(i).Item("ALERT_TIME")
                    grdapp.Rows(i).Cells(6).Value = ds.Tables(0).Rows(i).Item("NAME")
                    grdapp.Rows(i).Cells(7).Value = ds.Tables(0).Rows(i).Item("AP_TYPE")
                    grdapp.Rows(i).Cells(8).Value = ds.Tables(0).Rows(i).Item("DETAILS")
                    grdapp.Rows(i).Cells(9).Value = ds.Tables(0).Rows(i).Item("AP_ID")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlocks both input groups without clearing them, so the last values shown remain as a
    ''' starting point. editmode is not changed here, so Save inserts only when it is already False.
    ''' </summary>
    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        btnsave.Enabled = True
        btncancel.Enabled = True
        btnnew.Enabled = False
        btnedit.Enabled = False
        btndel.Enabled = False
        gbappointment.Enabled = True
        gbappdetails.Enabled = True
        dtappdate.Focus()
    End Sub

    ''' <summary>
    ''' This resets the buttons, leaves edit mode and locks the inputs. The field contents are kept.
    ''' </summary>
    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        editmode = False
        btnnew.Enabled = True
        btnedit.Enabled = True
        btndel.Enabled = True
        btncancel.Enabled = True
        btnsave.Enabled = False
        btncancel.Enabled = False
        gbappdetails.Enabled = False
        gbappointment.Enabled = False
        btnnew.Focus()
    End Sub

    ''' <summary>
    ''' Validates the form, may schedule one SMS reminder, then inserts or updates the appointment.
    ''' Each early Exit Sub still passes through Finally, which restores the cursor.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Dim i As Integer
        Dim res As Boolean
        Dim ds As New DataSet
        Dim rs As New DataSet
        Dim mob As String = ""
        Dim msg As String = ""
        Dim sendtxt As String = ""
        Dim resulttext As String = ""
        Dim smsstatus As String = ""
        Dim smsdate As String
        Dim smstime As String
        Dim TotalmsgCr As Integer = 0
        Dim sentMsgCr As Integer = 0

        Try
            If dtappdate.Value.Date < Date.Today Then
                MsgBox("Invalid Appointment Date !", MsgBoxStyle.Critical, "Validation Error")
                dtappdate.Focus()
                Exit Sub
            End If
            ' The alert date is checked only when a mobile alert is requested. Its Value carries a
            ' time of day, so any time today passes the comparison against midnight.
            If chkmobile.Checked And dtalertdate.Value < Date.Today Then
                MsgBox("Invalid Appointment Date !", MsgBoxStyle.Critical, "Validation Error")
                dtalertdate.Focus()
                Exit Sub
            End If
            If txtname.Text = "" Then
                MsgBox("Enter Name !", MsgBoxStyle.Critical, "Validation Error")
                txtname.Focus()
                Exit Sub
            End If
            If txtmobile.Text = "" Then
                MsgBox("Enter Mobile Number !", MsgBoxStyle.Critical, "Validation Error")
                txtmobile.Focus()
                Exit Sub
            End If
            ' Any non-empty numeric text passes here. The ten-digit length rule applies only when
            ' an SMS is to be sent.
            If Not IsNumeric(txtmobile.Text) Then
                MsgBox("Enter Valid Mobile Number !", MsgBoxStyle.Critical, "Validation Error")
                txtmobile.Focus()
                Exit Sub
            End If
            If chkmobile.Checked And Not Len(txtmobile.Text) = 10 Then
                MsgBox("Enter Valid Mobile Number !", MsgBoxStyle.Critical, "Validation Error")
                txtmobile.Focus()
                Exit Sub
            End If
            If txtappdetails.Text = "" Then
                MsgBox("Enter Appointment Details !", MsgBoxStyle.Critical, "Validation Error")
                txtappdetails.Focus()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            If chkmobile.Checked = True Then
                nSent = 0
                nFailed = 0
                ' Credits are counted in 160-character parts, rounded up: 1 to 160 characters cost
                ' 1, and 161 cost (161+159)\160 = 2. This count uses the details text before any
                ' trimming.
                TotalmsgCr = TotalmsgCr + (1 * ((Len(txtappdetails.Text) + 159) \ 160))
                If Not evaluation Then
                    ' A paid send needs a first MESSAGESETUP row with a sender name. Its
                    ' SENDERSIGN, when present, becomes the signature with a leading dash.
                    rs = cl.DSecond("*", "MESSAGESETUP", "")
                    If rs.Tables(0).Rows.Count > 0 Then
                        If rs.Tables(0).Rows(0).Item("SENDERNAME").ToString() = "" Then
                            MsgBox("No Sender Id Found.Kindly Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                            Exit Sub
                        Else
                            senderidval = rs.Tables(0).Rows(0).Item("SENDERNAME").ToString()
                            mob = "ALBEZO RT.SmsCredits,UserCode=" & strUserCode & ""
                            Response = cl.RunWebFunction(mob, True)
                            ' Val is taken before the IsNumeric test, but a non-numeric reply
                            ' stops the save before Credits is used.
                            Credits = Val(Response)
                            If Not IsNumeric(Response) Then
                                MsgBox("Could Not Connect To SMS Server.Please Retry After A Short While.!", MsgBoxStyle.Critical, "Validation Error")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If TotalmsgCr > Credits Then
                                MsgBox("No. Of Messages Exceeds Your Balance SMS Credits.Kindly Recharge Your SMS Account!", MsgBoxStyle.Critical, "Validation Error")
                                Exit Sub
                            End If
                            demosig = IIf(rs.Tables(0).Rows(0).Item("SENDERSIGN").ToString() = "", "", "-" & rs.Tables(0).Rows(0).Item("SENDERSIGN").ToString())
                            msgsendusercode = strUserCode
                            msgsenduserid = senderidval
                        End If
                    Else
                        MsgBox("Please Configure Your Message Settings !", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                Else
                    ' In evaluation mode the remaining trial count Times must be positive and must
                    ' cover every credit of this message.
                    If Times <= 0 Then
                        MsgBox("Evaluation Period Is Over,Cannot Send Message.Please Contact Your Software Vendor !", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                    If TotalmsgCr > Times Then
                        MsgBox("Your SMS Credit Are " & Times & " Only.Please Remove Some Numbers From The List.!", MsgBoxStyle.Critical, "Validation Error")
                        Exit Sub
                    End If
                    demosig = "-Demo Message From SMS Messenger"
                End If
                mob = cl.SuggestMobile(txtmobile.Text)
                msg = txtappdetails.Text
                ' If the suggested number fails validation, nothing is sent and no message
                ' appears, but the appointment is still saved below.
                If cl.ValidateMobile(mob) Then
                    frmmain.pnp1.Controls("Label2").Visible = True
                    ' The first figure is this message's own credit count, so a 200-character text
                    ' shows (2 of 2).
                    frmmain.pnp1.Controls("Label2").Text = "Sending Message (" & sentMsgCr + (1 * ((Len(msg) + 159) \ 160)) & " of " & TotalmsgCr & ") ,Please Wait For A While..."
                    ' DoEvents lets the label repaint before the web call blocks the form.
                    Application.DoEvents()
                    ' Only texts over 480 characters get the signature, trimmed so the total stays
                    ' at 480. With a 32-character signature, 500 characters become the first 448
                    ' plus the signature. Shorter texts go out without it.
                    If Len(msg) > 480 Then
                        msg = msg.Substring(0, 480 - Len(demosig)) & demosig
                    End If
                    sendtxt = msg
                    ' The reminder is scheduled for the alert date and time, not the
                    ' appointment's, in 24-hour form: an alert at 3:05:00 PM becomes 15:05:00.
                    schDate = Format(CDate(dtalertdate.Text), "yyyy-MM-dd")
                    schTime = Format(CDate(alerttime.Text), "HH:mm:ss")
                    msg = "ALBEZO RT.SendMessengerSMS,UserCode." & msgsendusercode & ",SenderId." & cl.URLEncode(msgsenduserid) & ",MobileNo." & mob & ",MessageText." & cl.URLEncode(msg) & ",Type.N,Schedule.1,Date." & schDate & ",Time." & schTime & ""
                    Response = cl.RunWebFunction(msg, False)
                    ' Only the exact reply 01-True, after trimming, counts as sent. Any other
                    ' reply adds the message's credits to nFailed.
                    Select Case Response.Trim
                        Case "01-True"
                            ' Sent credits use the possibly trimmed text, so a 500-character entry
                            ' checked as 4 credits counts 3 here.
                            nSent += (1 * ((Len(sendtxt) + 159) \ 160))
                            If i < grdapp.Rows.Count Then
                                grdapp.Rows(i).Cells(2).Value = "Success"
                            End If
                            smsstatus = "  "
                        Case Else
                            nFailed += (1 * ((Len(sendtxt) + 159) \ 160))
                            If i < grdapp.Rows.Count Then
                                grdapp.Rows(i).Cells(2).Value = "Failed"
                            End If
                            smsstatus = "Failed"
                            resulttext = "Unknown Error"
                    End Select
                    ' The balance shown is the figure read before sending, less the credits just
                    ' sent. A failed send shows it unchanged.
                    If evaluation Then
                        If nSent > 0 Then
                            msg = "Message Sent Successfully" & vbCrLf & "Balance SMS credits : " & Times - nSent
                        Else
                            msg = "Message Sending Failed" & vbCrLf & "Balance SMS credits : " & Times
                        End If
                    Else
                        If nSent > 0 Then
                            msg = "Message Sent Successfully" & vbCrLf & "Balance SMS credits : " & Credits - nSent
                        Else
                            msg = "Message Sending Failed" & vbCrLf & "Balance SMS credits : " & Credits
                        End If
                    End If
                    MsgBox(msg, MsgBoxStyle.Information, "Information")
                    ' Each credit the trial sent counts it down once.
                    If evaluation Then
                        For n As Integer = 1 To nSent
                            checktrial(True)
                        Next
                    End If
                End If
            End If


            ' The status label is hidden whether or not a message went out.
            frmmain.pnp1.Controls("Label2").Visible = False
            frmmain.pnp1.Controls("Label2").Text = ""



            If editmode Then
                ' Name and details have single quotes doubled so they fit inside the quoted SQL
                ' values; for example, it's is written it''s. AP_ID is unquoted and matched
                ' against the appid set by Edit. Executed is set back to No, the same as on
                ' insert.
                res = cl.DFourth("AP_DATE='" & CDate(dtappdate.Value.ToShortDateString) & "',AP_TIME='" & apptime.Text & "',ALERT='" & IIf(chkcomputer.Checked, "Yes", "No") & "',ALERTeSMS='" & IIf(chkmobile.Checked, "Yes", "No") & "',ALERT_DATE='" & CDate(dtalertdate.Value.ToShortDateString) & "',ALERT_TIME='" & alerttime.Text & "',NAME='" & Replace(txtname.Text, "'", "''") & "',Mobile='" & txtmobile.Text & "',AP_TYPE='" & cmbapptype.Text & "',DETAILS='" & Replace(txtappdetails.Text, "'", "''") & "',Executed='No'", "APPOINT", "AP_ID=" & appid & "")
            ElseIf Not editmode Then
                ' Inserts pass the same values in the same order as the update's columns, ending
                ' with No.
                res = cl.saveappointment(CDate(dtappdate.Value.ToShortDateString), apptime.Text, IIf(chkcomputer.Checked, "Yes", "No"), IIf(chkmobile.Checked, "Yes", "No"), CDate(dtalertdate.Value.ToShortDateString), alerttime.Text, txtname.Text, txtmobile.Text, cmbapptype.Text, txtappdetails.Text, "No")
            End If


            ' The grid is reloaded and the buttons are reset only when the save returned True and
            ' the table has rows. A save that returned False is reported.
            If res = True Then
                ds = cl.DSecond("*", "APPOINT order by AP_DATE desc", "")
                If ds.Tables(0).Rows.Count > 0 Then
                    grdapp.Rows.Clear()
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        grdapp.Rows.Add()
                        grdapp.Rows(i).Cells(0).Value = ds.Tables(0).Rows(i).Item("AP_DATE")
                        grdapp.Rows(i).Cells(1).Value = ds.Tables(0).Rows(i).Item("AP_TIME")
                        grdapp.Rows(i).Cells(2).Value = ds.Tables(0).Rows(i).Item("ALERT")
                        grdapp.Rows(i).Cells(3).Value = ds.Tables(0).Rows(i).Item("ALERTeSMS")
                        grdapp.Rows(i).Cells(4).Value = ds.Tables(0).Rows(i).Item("ALERT_DATE")
                        grdapp.Rows(i).Cells(5).Value = ds.Tables(0).Rows(i).Item("ALERT_TIME")
                        grdapp.Rows(i).Cells(6).Value = ds.Tables(0).Rows(i).Item("NAME")
                        grdapp.Rows(i).Cells(7).Value = ds.Tables(0).Rows(i).Item("AP_TYPE")
                        grdapp.Rows(i).Cells(8).Value = ds.Tables(0).Rows(i).Item("DETAILS")
                        grdapp.Rows(i).Cells(9).Value = ds.Tables(0).Rows(i).Item("AP_ID")
                    Next
                    btnnew.Enabled = True
                    btnedit.Enabled = True
                    btndel.Enabled = True
                    btnsave.Enabled = False
                    btncancel.Enabled = False
                    gbappdetails.Enabled = False
                    gbappointment.Enabled = False
                    Me.Cursor = Cursors.Default
                End If
            Else
                MsgBox("Appointment Not Saved !", MsgBoxStyle.Critical, "Error!")
            End If
            ' Clearing editmode makes the next Save insert unless Edit runs again. An exception
            ' jumps past this line and leaves the flag as it was.
            editmode = False
        Catch ex As Exception
            ' Any exception is shown as its message text, and Finally then resets the cursor.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected appointment into the inputs and unlocks them, so Save updates that
    ''' record. With several rows selected, the last one in SelectedRows sets appid. With none
    ''' selected, appid keeps its earlier value.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim ds As New DataSet
        editmode = True
        If grdapp.Rows.Count > 0 Then
            For Each row As DataGridViewRow In grdapp.SelectedRows
                appid = row.Cells(9).Value.ToString
            Next

            Try
                If appid <> "" Then
                    ds = cl.DSecond("*", "APPOINT", "AP_ID=" & appid & "")
                    If ds.Tables(0).Rows.Count > 0 Then
                        dtappdate.Value = ds.Tables(0).Rows(0).Item("AP_DATE")
                        apptime.Text = ds.Tables(0).Rows(0).Item("AP_TIME").ToString
                        ' Each box shows its own alert of this row, ticked or not.
                        chkcomputer.Checked = (ds.Tables(0).Rows(0).Item("ALERT") = "Yes")
                        chkmobile.Checked = (ds.Tables(0).Rows(0).Item("ALERTeSMS") = "Yes")
                        dtalertdate.Value = ds.Tables(0).Rows(0).Item("ALERT_DATE")
                        alerttime.Text = ds.Tables(0).Rows(0).Item("ALERT_TIME").ToString
                        txtname.Text = ds.Tables(0).Rows(0).Item("NAME")
                        txtmobile.Text = ds.Tables(0).Rows(0).Item("Mobile")
                        cmbapptype.Text = ds.Tables(0).Rows(0).Item("AP_TYPE")
                        txtappdetails.Text = ds.Tables(0).Rows(0).Item("DETAILS")

                        ' Delete stays enabled while editing, but New stays locked until Save or
                        ' Cancel.
                        gbappdetails.Enabled = True
                        gbappointment.Enabled = True
                        btnnew.Enabled = False
                        btndel.Enabled = True
                        btnsave.Enabled = True
                        btncancel.Enabled = True
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the last selected appointment by its AP_ID. The local appid hides the shared one, so
    ''' the record held for editing is unchanged.
    ''' </summary>
    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        Dim appid As String = ""
        Dim i As Integer
        If grdapp.Rows.Count > 0 Then
            For Each row As DataGridViewRow In grdapp.SelectedRows
                appid = row.Cells(9).Value.ToString
                i = row.Index
            Next

            Try
                If appid <> "" Then
                    If cl.clearlist("APPOINT", "AP_ID=" & appid & "") Then
                        ' Once the delete returns True, only the grid row is removed and the grid
                        ' is not reloaded. A False result shows no message.
                        grdapp.Rows.RemoveAt(i)
                        MsgBox("Appointment Deleted Successfully !", MsgBoxStyle.Information, "Information")
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
End Namespace
