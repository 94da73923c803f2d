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
End Class
