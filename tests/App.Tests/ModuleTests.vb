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
End Class
