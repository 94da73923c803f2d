Imports SMS_Messenger.Module1

Public Class ModuleTests
    <Fact>
    Public Sub SettingsFileKeysAreReadWhateverTheirCase()
        SaveSettings("1", "Agent", "", "", "", "Pune", "", "", "", "", "", "9876543210", "", "UC-77", "", "", "", "", "", "AG9")
        Assert.Equal("UC-77", regis.ReadINI("SETTINGS", "USERCODE", GetAppPath() & "\settings.ini"))
        Assert.Equal("AG9", GetSettings().agcode)
        Assert.Equal("Pune", GetSettings().city)
    End Sub

    <Fact>
    Public Sub TrialCountsDownAndEndsWhenRegistryAndFileDisagree()
        FreshInstall()
        checktrial()
        Assert.Equal(10, Times)
        checktrial(True)
        Assert.Equal(9, Times)
        SaveSetting(My.MyProject.Application.Info.Title, "Trial", "Times", XORStr("5"))
        checktrial(True)
        Assert.Equal(0, Times)
    End Sub

    <Fact>
    Public Sub HelperQueriesRoundTripThroughBliss()
        Dim cl As New DataExportHelper
        Assert.True(cl.Insertrec("GROUPNAME", "GROUPS", "'Friends'"))
        Assert.True(cl.DFourth("GROUPNAME='Family'", "GROUPS", "GROUPNAME='Friends'"))
        Assert.Equal(0, cl.DSecond("*", "GROUPS", "GROUPNAME='Friends'").Tables(0).Rows.Count)
        Assert.True(cl.DSecond("*", "GROUPS", "GROUPNAME='family'").Tables(0).Rows.Count > 0)
    End Sub

    <Fact>
    Public Sub AContactWithNoBirthdayStillFillsTheFieldsAfterIt()
        Dim t As New DataTable
        For Each c As String In {"FirstName", "LastName", "Address1", "Address2", "City", "State", "Email", "BIRTHDAY", "ANIVERSARY", "MOBILENO"}
            t.Columns.Add(c)
        Next
        t.Rows.Add("Asha", "Rao", "1 Hill Road", "", "Pune", "MH", "asha@example.com", DBNull.Value, "12/05/2001", "9876543210")
        Dim ds As New DataSet
        ds.Tables.Add(t)
        Dim book As Object = New AddressBook
        Call New DataExportHelper().filleditaddbook(book, ds, "Friends")
        Assert.Equal("|12/05/2001|9876543210", book.txtdob.Text & "|" & book.txtaniv.Text & "|" & book.txtmobile.Text)
    End Sub

    ''' <summary>The boxes filleditaddbook fills.</summary>
    Public Class AddressBook
        Public txtfname, txtlname, txtadd1, txtadd2, txtcity, txtemail, txtdob, txtaniv, txtmobile As New TextBox
        Public cmbgroup, cmbstate As New ComboBox
    End Class

    <Fact>
    Public Sub AMessageTheLibraryDoesNotStoreIsReported()
        ' Nothing in the program sets the library's categoryid, so the insert's SQL ends in a comma.
        isnew = True
        categoryid = ""
        Using dlg As New Dialogs
            Call New DataExportHelper().addmessage("See you soon")
            Assert.Equal({"Sorry for inconvenience,please try again later !"}, dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub LateFeeWaitsForTheGraceOfMonthlyPoliciesAndOfPlan153()
        ' Ten days after the due date: inside the 15 days of grace.
        Assert.Equal(0.0, CDbl(NEWLATEFEE("14", "M", "20/01/2025", "10/01/2025", "1000").Total))
        Assert.Equal(0.0, CDbl(NEWLATEFEE("153", "Y", "20/01/2025", "10/01/2025", "1000").Total))
        ' Twenty days after: plan 153's grace is over, a month's interest at 9.5% a year.
        Assert.Equal(1008.0, CDbl(NEWLATEFEE("153", "Y", "30/01/2025", "10/01/2025", "1000").Total))
    End Sub

    <Fact>
    Public Sub LateFeeChargesInterestUnderAMonthFirstCulture()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            ' Eight months late at 9.5% a year: 1000 grows to 1064.
            Dim fee As LATEFEE = NEWLATEFEE("14", "Y", "10/09/2025", "10/01/2025", "1000")
            Assert.Equal(64.0, CDbl(fee.LateFee_val))
            Assert.Equal(1064.0, CDbl(fee.Total))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub RemoveDuplicatesListsRowTwoAfterRowTwelve()
        Dim arr(12, 1) As String
        For i As Integer = 0 To 12
            arr(i, 0) = "98765432" & (10 + i) : arr(i, 1) = "Hello"
        Next
        arr(12, 0) = arr(0, 0)
        arr(2, 0) = arr(1, 0)
        Assert.Equal("12,2,", removeduplicates(arr))
    End Sub

    <Fact>
    Public Sub RunWebFunctionOpensTheUrlItIsGiven()
        SeedTrialAccount(4)
        Assert.Equal("4", RunWebFunction("http://sms-gateway.example/index.php?route=sms/sms&message=ALBEZO%20RT.SmsCredits,UserCode=%3CUSER-CODE%3E,"))
    End Sub

    <Fact>
    Public Sub SettingsUploadThatFailsTellsTheUserAndTheProgramGoesOn()
        ' The portal names an FTP server for the (empty) user code of an unregistered copy; the
        ' upload then fails here, where the connection check (wininet) cannot run.
        Dim web As New Net.WebClient
        web.DownloadString("http://stub.example/seed?usercode=&ftp=h3:pw")
        Try
            Using dlg As New Dialogs
                uploadseting()
                Assert.Single(dlg.Texts)
            End Using
        Finally
            web.DownloadString("http://stub.example/seed?usercode=")
        End Try
    End Sub
End Class
