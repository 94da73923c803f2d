''' <summary>
''' The send screen from frmmain's Send SMS: template rows from an agent database built here,
''' message library, preview and sending through the gateway stand-in.
''' </summary>
Public Class SendTests
    Private ReadOnly dir As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
    Private ReadOnly agentdb As String = dir & "data7/LIC.mdb"

    Friend Shared Sub Sql(ByVal file As String, ByVal text As String, ParamArray ByVal args() As Object)
        Using con As New OleDbConnection("Data Source=" & file)
            con.Open()
            Dim cmd As New OleDbCommand(text, con)
            For Each a As Object In args
                cmd.Parameters.AddWithValue("p", a)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' An agent's LIC.mdb: Ramesh has premiums due 10/01 and 20/01/2026, Suresh (mobile 12345)
    ''' on 12/01, Mahesh on 15/02; the templates read it, the signature is "Agent Raj".
    ''' </summary>
    Public Sub New()
        IO.Directory.CreateDirectory(dir & "data7")
        IO.File.WriteAllBytes(agentdb, New Byte() {})
        Sql(agentdb, "create table client (perscode TEXT, familycode TEXT, DESIG_CD TEXT, name TEXT, mobileno TEXT, cflag TEXT)")
        Sql(agentdb, "create table policies (perscode TEXT, familycode TEXT, plan TEXT, term INT, sum DOUBLE, policy_no TEXT, NEXTPREM DATETIME, tpremium DOUBLE, premium DOUBLE, payment TEXT, AGCODE TEXT, pflag TEXT, STAT_CD TEXT, premenddt DATETIME, issue_dt DATETIME, branchno TEXT, EPDB TEXT, ADVPREM DATETIME)")
        Sql(agentdb, "insert into client values ('1','1','Mr','Ramesh ','9876543210','A'), ('2','1','Mr','Suresh','12345','A'), ('3','2','Mr','Mahesh','98765 43211','A')")
        Sql(agentdb, "insert into policies (perscode,familycode,plan,term,sum,policy_no,NEXTPREM,tpremium,premium,payment,AGCODE,pflag,STAT_CD,premenddt) values ('1','1','14',20,100000,'P1','10/01/2026',5000,5000,'Y','AG1','A','F','10/01/2040'), ('2','1','14',20,50000,'P2','12/01/2026',2500,2500,'Y','AG1','A','F','12/01/2040'), " &
            "('1','1','14',20,80000,'P4','20/01/2026',4000,4000,'H','AG1','A','F','20/01/2040'), ('3','2','14',20,90000,'P3','15/02/2026',4500,4500,'Y','AG1','A','F','15/02/2040')")
        Sql(agentdb, "create table FAMILY (familycode TEXT, MOBILENO TEXT)")
        Sql(agentdb, "insert into FAMILY values ('1','9876543210')")
        Sql(agentdb, "create table AGMAST (AGENCY_CD TEXT)")
        Sql(agentdb, "insert into AGMAST values ('AG1')")
        Sql(agentdb, "create table multipledue (policy_no TEXT, duedate DATETIME)")
        Dim bliss As String = dir & "db/BLISS.mdb"
        Sql(bliss, "update CUSTOMTEMPLATE set TemplatePath=? where TemplateID in (1,2,9,31)", agentdb)
        Sql(bliss, "update TEMPLATE set TemplatePath=? where TemplateID in (1,2,9,31)", agentdb)
        Sql(bliss, "delete from MESSAGESETUP")
        Sql(bliss, "insert into MESSAGESETUP (MOBILESELECT,GSM,CDMA,COMPORT,MULTIPART,DELIVERYREPORT,FLASHMESSAGE,GATEWAYSETTING,SENDERNAME,REQUESTSEND,REQUESTEDNAME,SENDERSIGN) values (False,False,False,'',False,False,False,True,'T7SND',False,'','Agent Raj')")
    End Sub

    ''' <summary>Opens the send screen from frmmain and shows the rows of template id due from 01/01/2026 to dueto (31/01/2026).</summary>
    Friend Shared Function ShowTemplate(ByVal id As Integer, Optional ByVal dueto As Date = #1/31/2026#) As frmsendmsg
        ' A main window an earlier test on this thread left open would keep its send screen.
        My.MyProject.Forms.frmmain.Close()
        Dim main As frmmain = My.MyProject.Forms.frmmain
        main.Show()
        DirectCast(main.Controls("btnsend"), Button).PerformClick()
        Dim f As frmsendmsg = main.pnp.Controls("frmsendmsg")
        f.cmbtemplate.SelectedValue = id
        f.dtfrom.Value = New Date(2026, 1, 1)
        f.dtto.Value = dueto
        f.btnshow.PerformClick()
        Return f
    End Function

    Private Shared Function Column(ByVal f As frmsendmsg, ByVal i As Integer) As String()
        Return f.grdmobilelist.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(i).Value)).ToArray()
    End Function

    ''' <summary>Runs act on the modal form called name once it shows.</summary>
    Private Shared Sub WhenShown(ByVal name As String, ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Name = name AndAlso o.Visible)
                               If f Is Nothing Then Exit Sub
                               t.Dispose()
                               act(f)
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub TickAll(ByVal f As frmsendmsg)
        For Each r As DataGridViewRow In f.grdmobilelist.Rows
            r.Cells(0).Value = True
        Next
    End Sub

    <Fact>
    Public Sub PremiumDueTemplateFillsGridWithValidNumbersAndMergedTexts()
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(1)
            Assert.Equal({"9876543210", "9876543210"}, Column(f, 1))
            Assert.Equal({"Dear Ramesh, premium of Rs.5000 for policy no. P1 is due on 10/Jan/2026.",
                          "Dear Ramesh, premium of Rs.4000 for policy no. P4 is due on 20/Jan/2026."}, Column(f, 4))
            Assert.Equal({"1", "3"}, Column(f, 5))
            Assert.Equal("2 Records", f.lblrecords.Text)
            Assert.False(f.btnimport.Enabled)
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub ShowRecordsStoppedByAMissingPathLeavesNoRowsOfTheTemplateBefore()
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(1)
            f.cmbtemplate.SelectedValue = 10
            f.btnshow.PerformClick()
            Assert.Equal({"Set The Database Path In Message Setup !"}, dlg.Texts)
            Assert.Equal(0, f.grdmobilelist.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LateFeeTemplateAddsInterestOnThePremiumUnpaidFor50Days()
        Sql(agentdb, "update policies set NEXTPREM=? where policy_no='P1'", Date.Today.AddDays(-50))
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Using dlg As New Dialogs
            ' The rows are read under a month-first culture; the fee does not depend on it.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            Dim f As frmsendmsg
            Try
                f = ShowTemplate(2, Date.Today)
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = culture
            End Try
            ' 9.5% a year for two months: 5000 + 79.
            Assert.StartsWith("Dear Ramesh, premium of policy no. P1 due on " & Format(Date.Today.AddDays(-50), "dd/MMM/yyyy") & " is unpaid. Pay Rs.5079 with late fee by ", Column(f, 4).Single())
        End Using
    End Sub

    <Fact>
    Public Sub DueDetailsTemplateListsEveryDueOfTheRange()
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(31, #7/31/2026#)
            Assert.Equal(4, f.grdmobilelist.Rows.Count)
            Assert.Contains("Dear Ramesh , premium of Rs.4000 for policy no. P4 is due on 20/07/2026.", Column(f, 4))
        End Using
    End Sub

    <Fact>
    Public Sub LibraryMessageNeedsExactlyOneTickAndFillsTheCustomRows()
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(9)
            Assert.Equal({"98765 43211", "9876543210"}, Column(f, 1))
            Assert.True(f.rdcustom.Checked)
            WhenShown("frmimportmsg", Sub(w)
                                          Dim m As frmimportmsg = w
                                          m.cmbcategory.SelectedIndex = 2
                                          m.btnimport.PerformClick()
                                          m.lstmsg.Rows(0).Cells(0).Value = True
                                          m.lstmsg.Rows(1).Cells(0).Value = True
                                          m.btnimport.PerformClick()
                                          m.lstmsg.Rows(0).Cells(0).Value = False
                                          m.btnimport.PerformClick()
                                      End Sub)
            f.btnimport.PerformClick()
            Assert.Equal({"Select Message To Import !", "Can Select 1 Message At A Time !"}, dlg.Texts)
            Assert.Equal("Happy New Year! Wishing you health and happiness.", f.txtmessage.Text)
            Assert.Equal({"Happy New Year! Wishing you health and happiness.", "Happy New Year! Wishing you health and happiness."}, Column(f, 4))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsEachTickedRecipientsTextWithSignature()
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(1)
            f.btnpreview.PerformClick()
            Assert.Equal({"Select Mobile Number !"}, dlg.Texts)
            TickAll(f)
            Dim shown As New List(Of String)
            WhenShown("frmpreview", Sub(w)
                                        For Each r As DataGridViewRow In DirectCast(w, frmpreview).DGVPRE.Rows
                                            shown.Add(r.Cells(0).Value & "|" & r.Cells(1).Value)
                                        Next
                                        w.Close()
                                    End Sub)
            f.btnpreview.PerformClick()
            Assert.Equal({"9876543210|Dear Ramesh, premium of Rs.5000 for policy no. P1 is due on 10/Jan/2026. -Demo Message From SMS Messenger",
                          "9876543210|Dear Ramesh, premium of Rs.4000 for policy no. P4 is due on 20/Jan/2026. -Demo Message From SMS Messenger"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub SendingInEvaluationMarksAndLogsEachTickedRowUnderTheTrialSender()
        FreshInstall()
        Dim web As Net.WebClient = SeedTrialAccount(1)
        Sql(dir & "db/BLISS.mdb", "delete from MESSAGEVIANET")
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(1)
            TickAll(f)
            f.btnsend.PerformClick()
            Assert.Equal({"Sent", "Failed"}, Column(f, 2))
            Dim ds As DataSet = New DataExportHelper().DSecond("MOBILE,MESSAGE,MSGSTATUS,REASONIFFAILED", "MESSAGEVIANET order by MSGNO", "")
            Assert.Equal("9876543210|Dear Ramesh, premium of Rs.5000 for policy no. P1 is due on 10/Jan/2026. -Demo Message From SMS Messenger|Sent|",
                         String.Join("|", ds.Tables(0).Rows(0).ItemArray))
            Assert.Equal("Failed|00-False No credits", ds.Tables(0).Rows(1)(2) & "|" & ds.Tables(0).Rows(1)(3))
            Assert.Contains("""SenderId"": ""SMS DEMO"", ""MobileNo"": ""9876543210""", web.DownloadString("http://stub.example/state?usercode=%3CUSER-CODE%3E"))
            ' Only the sent message counts the trial down.
            My.MyProject.Forms.frmmain.btnrecharge.PerformClick()
            Assert.Equal("9", DirectCast(My.MyProject.Forms.frmmain.pnp.Controls(0), frmrecharge).lblcredits.Text)
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub HandsetSendLogsEachRowFailedWithTheComponentsErrorWhileItsLicenceRefuses()
        FreshInstall()
        Sql(dir & "db/BLISS.mdb", "update MESSAGESETUP set MOBILESELECT=True, GSM=True, COMPORT='COM6'")
        Sql(dir & "db/BLISS.mdb", "delete from MESSAGEGSM")
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(1)
            TickAll(f)
            f.btnsend.PerformClick()
            Assert.Equal({"Failed", "Failed"}, Column(f, 2))
            Assert.Equal(2, CInt(New DataExportHelper().DFirst("count(*)", "MESSAGEGSM", "MSGSTATUS='Failed' and REASONIFFAILED='Error 30103 on COM6'")))
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub TrialRefusesMoreRowsThanItHasLeftAndEveryMessageOnceItIsOver()
        FreshInstall()
        Dim web As Net.WebClient = SeedTrialAccount(20)
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(31, #7/31/2026#)
            TickAll(f)
            f.btnsend.PerformClick()
            f.btnsend.PerformClick()
            f.btnsend.PerformClick()
            f.grdmobilelist.Rows(0).Cells(0).Value = False
            f.grdmobilelist.Rows(1).Cells(0).Value = False
            f.btnsend.PerformClick()
            f.btnsend.PerformClick()
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.btnappointment.PerformClick()
            Dim a As frmappointment = main.pnp.Controls(0)
            a.btnnew.PerformClick()
            a.txtname.Text = "Trial Over" : a.txtmobile.Text = "9876543210" : a.chkmobile.Checked = True : a.txtappdetails.Text = "Review"
            a.btnsave.PerformClick()
            Dim over As String = "Evaluation Period Is Over,Cannot Send Message.Please Contact Your Software Vendor !"
            Assert.Equal({"Your SMS Credit Are 2 Only.Please Remove Some Numbers From The List.!", over, over}, dlg.Texts)
        End Using
        Assert.Contains("""credits"": 10,", web.DownloadString("http://stub.example/state?usercode=%3CUSER-CODE%3E"))
    End Sub

    <Fact>
    Public Sub SurvivalBenefitTemplateListsOnlyTheDuesOfTheRange()
        Sql(agentdb, "alter table policies add column name TEXT")
        Sql(agentdb, "alter table policies add column mobileno TEXT")
        Sql(agentdb, "update policies set name='Ramesh', mobileno='9876543210'")
        Sql(agentdb, "create table sb (policy_no TEXT, sb_duedate DATETIME, sb_amount DOUBLE)")
        Sql(agentdb, "insert into sb values ('P1','15/12/2025',8000), ('P1','20/01/2026',10000), ('P1','10/02/2026',12000)")
        Sql(dir & "db/BLISS.mdb", "update CUSTOMTEMPLATE set TemplatePath=? where TemplateID=12", agentdb)
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(12)
            Assert.StartsWith("Dear Ramesh, survival benefit of Rs.10000 for policy no. P1 is due on 20/01/2026", Column(f, 4).Single())
        End Using
    End Sub

    <Fact>
    Public Sub BirthdayAndAnniversaryTemplatesListDatesOfARangeAcrossAMonthEnd()
        For Each c As String In {"PART_NAME TEXT", "email TEXT", "mar_dt DATETIME", "dob_a DATETIME"}
            Sql(agentdb, "alter table client add column " & c)
        Next
        Sql(agentdb, "update client set dob_a='28/01/1980', mar_dt='20/01/2005' where perscode='1'")
        Sql(agentdb, "update client set dob_a='05/01/1985', mar_dt='15/02/2010' where perscode='3'")
        Sql(dir & "db/BLISS.mdb", "update CUSTOMTEMPLATE set TemplatePath=? where TemplateID in (6,7)", agentdb)
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(7, #2/10/2026#)
            Assert.Equal({"Dear Mahesh, wishing you a very happy birthday.", "Dear Ramesh, wishing you a very happy birthday."}, Column(f, 4))
            f.cmbtemplate.SelectedValue = 6
            f.btnshow.PerformClick()
            Assert.Equal({"Dear Ramesh, wishing you a very happy wedding anniversary."}, Column(f, 4))
        End Using
    End Sub

    <Fact>
    Public Sub DueDetailsTemplateListsAPolicyWithoutPremiumEndDate()
        Sql(agentdb, "update policies set premenddt=null where policy_no='P1'")
        Using dlg As New Dialogs
            Dim f As frmsendmsg = ShowTemplate(31, #7/31/2026#)
            Assert.Equal(4, f.grdmobilelist.Rows.Count)
            Assert.Empty(dlg.Texts)
        End Using
    End Sub
End Class
