Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' The screens that reach the SMS gateway (stubs/vendor/server.py) and the message logs. The
''' program runs unregistered, in evaluation: it sends under the trial's user code and sender
''' (Module1's msgsendusercode and msgsenduserid), so the tests seed that account; the coupon
''' check asks with the empty user code that only a registration would set.
''' </summary>
Public Class GatewayTests
    Private ReadOnly cl As New DataExportHelper

    Private Shared Function Web(ByVal url As String) As String
        Using c As New WebClient
            Return c.DownloadString(url)
        End Using
    End Function

    Private Const TrialAccount As String = "usercode=%3CUSER-CODE%3E"

    Private Shared Sub Seed(ByVal query As String)
        Web("http://stub.example/seed?" & query)
    End Sub

    Private Shared Function Credits() As Integer
        Return CInt(Regex.Match(Web("http://stub.example/state?" & TrialAccount), """credits"": (\d+)").Groups(1).Value)
    End Function

    Private Function Count(ByVal table As String, Optional ByVal condition As String = "") As Integer
        Return CInt(cl.DFirst("count(*)", table, condition))
    End Function

    Private Sub Logged(ByVal table As String, ByVal msgno As Integer, ByVal mode As String, ByVal message As String, ByVal daysago As Integer)
        cl.Insertrec("MSGNO,MSGDATE,MOBILE,MESSAGE,MSGLEN,MODE,MSGSTATUS,REASONIFFAILED", table, msgno & ",#" & Format(Now.AddDays(-daysago), "MM/dd/yyyy HH:mm") & "#,'9876543210','" & message & "'," & Len(message) & ",'" & mode & "','Failed','Unknown Error'")
    End Sub

    Private Shared Function Main() As frmmain
        Return My.MyProject.Forms.frmmain
    End Function

    Private Shared Function Open(ByVal button As String) As Form
        Main.Show()
        DirectCast(Main.Controls(button), Button).PerformClick()
        Return Main.pnp.Controls(0)
    End Function

    <Theory>
    <InlineData("+91 98765-43210", "9876543210", True)>
    <InlineData("919876543210", "9876543210", True)>
    <InlineData("09876543210", "9876543210", True)>
    <InlineData("98765 4321", "987654321", False)>
    <InlineData("98765abcde", "98765abcde", False)>
    Public Sub SuggestMobileLeavesTheTenDigitsThatValidateMobileAccepts(ByVal typed As String, ByVal suggested As String, ByVal valid As Boolean)
        Assert.Equal(suggested, cl.SuggestMobile(typed))
        Assert.Equal(valid, cl.ValidateMobile(cl.SuggestMobile(typed)))
    End Sub

    <Fact>
    Public Sub CheckRechargeShowsTheTrialCreditsAndTheCouponIsNotPaid()
        FreshInstall()
        Seed("usercode=&credits=7")
        Using dlg As New Dialogs
            Dim f As frmrecharge = Open("btnrecharge")
            Assert.Equal("10", f.lblcredits.Text)
            ' The screen's designer hides the coupon part and nothing shows it; shown here to reach it.
            f.Button1.Visible = True
            f.Button1.PerformClick()
            Seed("usercode=&credits=7&cpid=CP6")
            f.Button1.PerformClick()
            f.txtdelmobile.Text = "9876543210" : f.txtccode1.Text = "AB12" : f.txtccode2.Text = "CD34" : f.txtccode3.Text = "EF56"
            f.Button1.PerformClick()
            f.txtccode4.Text = "GH78"
            f.Button1.PerformClick()
            Assert.Equal("10", f.lblcredits.Text)
            Main.Close()
            Assert.Equal({"This Software has been Expire !", "Dealer Mobile number cannot be blank !", "Coupon Code cannot be blank !", "Coupon AB12-CD34-EF56-GH78 is not paid." & vbCrLf & "No credits were added."}, dlg.Texts)
        End Using
        Assert.Contains("""credits"": 7", Web("http://stub.example/state?usercode="))
    End Sub

    <Fact>
    Public Sub MessageSetupInEvaluationLocksTheGatewayAndShowsTheDemoSignature()
        Using dlg As New Dialogs
            Dim f As frmmsgsetup = Open("btnsetup")
            Assert.False(f.gbgatewaysetting.Enabled)
            Assert.False(f.gbsignature.Enabled)
            Assert.Equal("Demo Message From SMS Messenger", f.txtsignature.Text)
            Main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub AppointmentIsSavedWithItsReminderSentThenEditedAndDeleted()
        FreshInstall()
        Seed(TrialAccount & "&credits=3&senders=SMS%20DEMO")
        cl.clearlist("APPOINT", "")
        Using dlg As New Dialogs
            Dim f As frmappointment = Open("btnappointment")
            f.btnnew.PerformClick()
            Assert.Equal("Official", f.cmbapptype.Text)
            f.dtappdate.Value = Date.Today.AddDays(2)
            f.txtname.Text = "Gateway Six" : f.txtmobile.Text = "9876543210" : f.chkmobile.Checked = True
            f.txtappdetails.Text = "Policy review, bring papers & ID"
            f.btnsave.PerformClick()
            Assert.Equal("Gateway Six", f.grdapp.Rows(0).Cells(6).Value)
            Assert.Contains("""SenderId"": ""SMS DEMO"", ""MobileNo"": ""9876543210"", ""MessageText"": ""Policy review, bring papers & ID""", Web("http://stub.example/state?" & TrialAccount))
            f.grdapp.Rows(0).Selected = True
            f.btnedit.PerformClick()
            f.chkmobile.Checked = False
            f.txtname.Text = "Gateway Seven"
            f.btnsave.PerformClick()
            Assert.Equal("Gateway Seven", cl.DFirst("NAME", "APPOINT"))
            Assert.Equal(Date.Today.AddDays(2), cl.DFirst("AP_DATE", "APPOINT"))
            f.grdapp.Rows(0).Selected = True
            f.btndel.PerformClick()
            Assert.Equal(0, f.grdapp.Rows.Count)
            Assert.Equal("9", DirectCast(Open("btnrecharge"), frmrecharge).lblcredits.Text)
            Main.Close()
            Assert.Equal({"Message Sent Successfully" & vbCrLf & "Balance SMS credits : 9", "Appointment Deleted Successfully !"}, dlg.Texts)
        End Using
        Assert.Equal(0, Count("APPOINT"))
        Assert.Equal(2, Credits())
    End Sub

    <Fact>
    Public Sub AppointmentReminderBeyondTheTrialCreditsIsRefusedAndNothingChanges()
        FreshInstall()
        Seed(TrialAccount & "&credits=20&senders=SMS%20DEMO")
        Dim appointments As Integer = Count("APPOINT"), logged As Integer = Count("MESSAGEVIANET")
        Using dlg As New Dialogs
            Dim f As frmappointment = Open("btnappointment")
            f.btnnew.PerformClick()
            f.txtname.Text = "Gateway Six" : f.txtmobile.Text = "9876543210" : f.chkmobile.Checked = True
            ' 1601 characters cost 11 credits, one more than the trial's 10.
            f.txtappdetails.Text = New String("x"c, 1601)
            f.btnsave.PerformClick()
            Main.Close()
            Assert.Equal({"Your SMS Credit Are 10 Only.Please Remove Some Numbers From The List.!"}, dlg.Texts)
        End Using
        Assert.Equal(20, Credits())
        Assert.Equal(appointments, Count("APPOINT"))
        Assert.Equal(logged, Count("MESSAGEVIANET"))
    End Sub

    <Fact>
    Public Sub UsageDetailsShowTheDatesSummariseAndDeleteWithResendClosedInEvaluation()
        cl.clearlist("MESSAGEVIANET", "")
        cl.clearlist("MESSAGEGSM", "")
        ' Both logs number their rows from 1, so a grid row is known by its mode and number.
        Logged("MESSAGEVIANET", 1, "GATEWAY", "Meeting at 5, hall B", 0)
        Logged("MESSAGEGSM", 1, "HANDSET", "Call me", 0)
        Logged("MESSAGEVIANET", 2, "GATEWAY", "Old one", 40)
        Using dlg As New Dialogs
            Dim f As MessageDetailsForm = Open("btnusage")
            Assert.False(f.btnrsendgateway.Enabled)
            Assert.False(f.btnrsendhandset.Enabled)
            f.btnprocess.PerformClick()
            Assert.Equal({"Meeting at 5, hall B", "Call me"}, f.grdmsgdt.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value))
            f.btnsummary.PerformClick()
            Dim s As frmmsgsummary = Main.pnp2.Controls(0)
            Assert.Equal({"GATEWAY 0 1 1", "HANDSET 0 1 1"}, s.grdsummary.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
            s.btnclose.PerformClick()
            Assert.False(Main.pnp2.Visible)
            f.btnshow.PerformClick()
            Assert.Equal(3, f.grdmsgdt.Rows.Count)
            f.grdmsgdt.Rows(0).Cells(0).Value = True
            f.btndelete.PerformClick()
            Assert.Equal(2, f.grdmsgdt.Rows.Count)
            Main.Close()
            Assert.Empty(dlg.Texts)
        End Using
        Assert.Equal(0, Count("MESSAGEVIANET", "MESSAGE='Old one'"))
        Assert.Equal(2, Count("MESSAGEVIANET") + Count("MESSAGEGSM"))
    End Sub

    <Fact>
    Public Sub AppointmentsDatedBeforeTodayAreClearedWhenTheScreenOpens()
        cl.clearlist("APPOINT", "")
        cl.saveappointment(Date.Today.AddDays(-1), "10:00:00", "No", "No", Date.Today.AddDays(-1), "09:00:00", "Past", "9876543210", "Official", "Done", "No")
        cl.saveappointment(Date.Today, "10:00:00", "No", "No", Date.Today, "09:00:00", "Today", "9876543210", "Official", "Due", "No")
        Using dlg As New Dialogs
            Dim f As frmappointment = Open("btnappointment")
            Assert.Equal({"Today"}, f.grdapp.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(6).Value))
            Main.Close()
        End Using
        Assert.Equal(1, Count("APPOINT"))
    End Sub

    <Fact>
    Public Sub AppointmentNewAfterAnEditIsCancelledIsAddedBesideIt()
        cl.clearlist("APPOINT", "")
        cl.saveappointment(Date.Today.AddDays(1), "10:00:00", "No", "No", Date.Today.AddDays(1), "09:00:00", "First", "9876543210", "Official", "Due", "No")
        Using dlg As New Dialogs
            Dim f As frmappointment = Open("btnappointment")
            f.grdapp.Rows(0).Selected = True
            f.btnedit.PerformClick()
            f.btncancel.PerformClick()
            f.btnnew.PerformClick()
            f.txtname.Text = "Second"
            f.btnsave.PerformClick()
            Main.Close()
            Assert.Empty(dlg.Texts)
        End Using
        Assert.Equal(1, Count("APPOINT", "NAME='First'"))
        Assert.Equal(1, Count("APPOINT", "NAME='Second'"))
    End Sub

    <Fact>
    Public Sub AppointmentEditTicksTheAlertsOfItsOwnRow()
        cl.clearlist("APPOINT", "")
        cl.saveappointment(Date.Today.AddDays(2), "10:00:00", "Yes", "Yes", Date.Today.AddDays(1), "09:00:00", "Both", "9876543210", "Official", "Due", "No")
        cl.saveappointment(Date.Today.AddDays(1), "10:00:00", "No", "No", Date.Today.AddDays(1), "09:00:00", "None", "9876543210", "Official", "Due", "No")
        Using dlg As New Dialogs
            Dim f As frmappointment = Open("btnappointment")
            f.grdapp.Rows(0).Selected = True
            f.btnedit.PerformClick()
            Dim ticks As New List(Of Boolean) From {f.chkcomputer.Checked, f.chkmobile.Checked}
            f.btncancel.PerformClick()
            f.grdapp.ClearSelection()
            f.grdapp.Rows(1).Selected = True
            f.btnedit.PerformClick()
            ticks.AddRange({f.chkcomputer.Checked, f.chkmobile.Checked})
            Main.Close()
            Assert.Equal({True, True, False, False}, ticks)
        End Using
    End Sub

    <Fact>
    Public Sub UsageDetailsFindTheDaysMessagesWhateverTheCulturesDateSeparator()
        cl.clearlist("MESSAGEVIANET", "")
        cl.Insertrec("MSGNO,MSGDATE,MOBILE,MESSAGE,MSGLEN,MODE,MSGSTATUS,REASONIFFAILED", "MESSAGEVIANET", "1,#03/15/2025 10:00#,'9876543210','Hi',2,'GATEWAY','Sent',''")
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Using dlg As New Dialogs
                Assert.Equal(1, cl.getrecords(#3/15/2025#, #3/15/2025#).Tables(0).Rows.Count)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>Opens Message Setup and presses Save while BLISS.mdb's table is renamed away.</summary>
    Private Function SaveSetupWithout(ByVal table As String) As frmmsgsetup
        Dim bliss As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/db/BLISS.mdb"
        Dim f As frmmsgsetup = Open("btnsetup")
        SendTests.Sql(bliss, "alter table " & table & " rename to " & table & "_AWAY")
        Try
            f.btnsave.PerformClick()
        Finally
            SendTests.Sql(bliss, "alter table " & table & "_AWAY rename to " & table)
        End Try
        Return f
    End Function

    <Fact>
    Public Sub MessageSetupSaveThatFailsTellsTheUserAndRestoresTheCursor()
        Using dlg As New Dialogs
            Dim f As frmmsgsetup = SaveSetupWithout("MESSAGESETUP")
            Assert.Equal(Cursors.Default, f.Cursor)
            Main.Close()
            Assert.NotEmpty(dlg.Texts)
            Assert.DoesNotContain("Setting Saved Succesfully !", dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub MessageSetupSenderNameRequestWithoutAReplyAsksToTryAgain()
        Using dlg As New Dialogs
            Dim f As frmmsgsetup = Open("btnsetup")
            ' The gateway group is hidden by the designer and locked in evaluation; shown here to reach it.
            f.gbgatewaysetting.Visible = True : f.gbgatewaysetting.Enabled = True
            f.txtsendername.Visible = True
            f.txtsendername.Text = "ACME"
            f.btnsendreq.PerformClick()
            Main.Close()
            Assert.Equal({"Sorry for inconvenience,please try again later !"}, dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub MessageSetupSaveOfPathsThatFailsIsNotReportedSaved()
        Using dlg As New Dialogs
            SaveSetupWithout("CUSTOMTEMPLATE")
            Main.Close()
            Assert.Equal({"Sorry for inconvenience,please try again later !"}, dlg.Texts)
        End Using
    End Sub
End Class
