Public Class RestoreTests
    ' A copy of the db/BLISS.mdb that BLISS.targets builds, changed by the given statements.
    Private Shared Function Db(ParamArray sql() As String) As String
        Dim p As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".mdb")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "db", "BLISS.mdb"), p)
        Using c As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & p)
            c.Open()
            For Each s In sql
                Dim cmd As New OleDbCommand(s, c)
                cmd.ExecuteNonQuery()
            Next
        End Using
        Return p
    End Function

    Private Shared Function Rows(ByVal file As String, ByVal table As String) As DataTable
        Dim t As New DataTable
        Using c As New OleDbConnection("Data Source=" & file)
            Call New OleDbDataAdapter("select * from [" & table & "]", c).Fill(t)
        End Using
        Return t
    End Function

    Private Shared Function Text(ByVal t As DataTable) As String
        Return String.Join(";", t.Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).OrderBy(Function(s) s))
    End Function

    <Fact>
    Public Sub GetdataCopiesEveryTableButCustomMessageAndCustomTemplate()
        Dim backup = Db("insert into GROUPS values ('Family')", "insert into GROUPS values ('Office')",
                        "insert into APPOINT (AP_DATE, NAME, Mobile) values (#12/20/2026#, 'Ravi', '9876543210')",
                        "insert into MESSAGEVIANET (MSGDATE, MOBILE, MESSAGE, MODE) values (#12/01/2026 10:30#, '9876543210', 'Hi', 'GATEWAY')",
                        "update TEMPLATE set TemplatePath = '/data/LIC.mdb' where TemplateID = 1",
                        "insert into CUSTOMMESSAGE values (1, 'kept out', 1)", "delete from CUSTOMTEMPLATE where TemplateID > 30")
        Dim live = Db("insert into GROUPS values ('Old')", "delete from MESSAGELIB", "insert into CUSTOMMESSAGE values (7, 'mine', 2)")

        Assert.Equal("Success", New restore.AccessDatabaseMerger().getdata(backup, live, "pwd"))

        For Each table In {"APPOINT", "GROUPS", "MESSAGEGSM", "MESSAGELIB", "MESSAGESETUP", "MESSAGEVIANET", "MSGCATEGORY", "CUSTOMMESSAGEHINDI", "TEMPLATE"}
            Assert.Equal(Text(Rows(backup, table)), Text(Rows(live, table)))
        Next
        Assert.Equal("7|mine|2", Text(Rows(live, "CUSTOMMESSAGE")))
        Assert.Equal(37, Rows(live, "CUSTOMTEMPLATE").Rows.Count)
    End Sub

    <Fact>
    Public Sub GetdataAnswersFileNotFoundForAMissingBackup()
        Dim live = Db()
        Assert.Equal("File not found !", New restore.AccessDatabaseMerger().getdata(live & ".none", live, ""))
        Assert.Equal(0, Rows(live, "GROUPS").Rows.Count)
    End Sub

    <Fact>
    Public Sub GetdataDropsABackupColumnTheLiveTableLacks()
        Dim backup = Db("alter table GROUPS add column NOTE text", "insert into GROUPS values ('Family', 'gone')")

        Dim live = Db()
        Assert.Equal("Success", New restore.AccessDatabaseMerger().getdata(backup, live, ""))

        Dim t = Rows(live, "GROUPS")
        Assert.Equal(1, t.Columns.Count)
        Assert.Equal("Family", Text(t))
    End Sub

    <Fact>
    Public Sub GetdataReportsABackupThatCannotBeOpened()
        Dim backup = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".mdb")
        File.WriteAllText(backup, "not a database")
        Dim live = Db()
        Assert.NotEqual("Success", New restore.AccessDatabaseMerger().getdata(backup, live, ""))
        Assert.Equal(6, Rows(live, "MESSAGELIB").Rows.Count)
    End Sub

    <Fact>
    Public Sub GetdataKeepsTheLiveRowsWhenTheBackupRowsCannotBeStored()
        Dim backup = Db("drop table MSGCATEGORY", "create table MSGCATEGORY (CATEGORYID text, CATEGORYNAME text)", "insert into MSGCATEGORY values ('first', 'Birthday')")
        Dim live = Db()
        Assert.NotEqual("Success", New restore.AccessDatabaseMerger().getdata(backup, live, ""))
        Assert.Equal(4, Rows(live, "MSGCATEGORY").Rows.Count)
    End Sub

    <Fact>
    Public Sub GetdataReportsTheErrorOfASelectOnTheBackup()
        Dim backup = Db("insert into APPOINT (AP_DATE, NAME, Mobile) values ('soon', 'Ravi', '9876543210')")
        Dim failed = Assert.ThrowsAny(Of Exception)(Function() Rows(backup, "APPOINT"))
        Assert.Equal(failed.Message, New restore.AccessDatabaseMerger().getdata(backup, Db(), ""))
    End Sub
End Class
