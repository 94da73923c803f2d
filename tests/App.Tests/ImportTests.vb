Imports System.IO
Imports System.Reflection

''' <summary>
''' Send SMS -> Add Numbers: the import wizard in frmmain.pnp3 (source, mobile field, name field,
''' numbers) fills the send screen's grid.
''' </summary>
Public Class ImportTests
    Private ReadOnly dir As String = AppDomain.CurrentDomain.BaseDirectory
    Private main As frmmain

    ' Opens the wizard and fills the source step; returns it.
    Private Function Source(ByVal index As Integer, ByVal file As String, Optional ByVal table As String = "") As frmimport
        ' A main window an earlier test on this thread left open would keep its send screen.
        My.MyProject.Forms.frmmain.Close()
        main = My.MyProject.Forms.frmmain
        main.Show()
        main.btnsend.PerformClick()
        My.MyProject.Forms.frmsendmsg.btnadd.PerformClick()
        Dim src As frmimport = main.pnp3.Controls(0)
        src.cmbsource.SelectedIndex = index
        src.txtfile.Text = file
        If table <> "" Then
            src.btnopen.PerformClick()
            src.cmbtable.Text = table
        End If
        Return src
    End Function

    ' Ticks the rows of a field grid whose name is listed, then clicks its Next.
    Private Sub Pick(ByVal grid As DataGridView, ByVal btn As Button, ByVal ParamArray names() As String)
        For Each row As DataGridViewRow In grid.Rows
            If names.Contains(CStr(row.Cells(0).Value)) Then row.Cells(2).Value = True
        Next
        btn.PerformClick()
    End Sub

    ' Source -> mobile field -> name field; returns the numbers step.
    Private Function Steps(ByVal src As frmimport, ByVal mobile As String, ByVal ParamArray names() As String) As frmimportnum
        src.btnnext.PerformClick()
        Dim fields As frmimportnext = main.pnp3.Controls(1)
        Pick(fields.grdfieldname, fields.btnnext, mobile)
        Dim namestep As frmimportname = main.pnp3.Controls(2)
        Pick(namestep.grdfieldname, namestep.btnnext, names)
        Return If(main.pnp3.Controls.Count > 3, main.pnp3.Controls(3), Nothing)
    End Function

    ' The send grid as "number name" lines.
    Private Function SendGrid() As String()
        Return My.MyProject.Forms.frmsendmsg.grdmobilelist.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value & " " & r.Cells(3).Value)).ToArray()
    End Function

    ' The number step's grid as "number name" lines.
    Private Function Numbers(ByVal nums As frmimportnum) As String()
        Return nums.grdnumbers.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value & " " & r.Cells(2).Value)).ToArray()
    End Function

    ' A mouse click on the tick-all header, as the grid gets it.
    Private Sub TickAll(ByVal nums As frmimportnum)
        Dim r = nums.grdnumbers.GetCellDisplayRectangle(0, -1, False)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(nums.grdnumbers, {New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)})
    End Sub

    <Fact>
    Public Sub ExcelSheetTickedAllLeavesOutTheInvalidNumber()
        Using dlg As New Dialogs
            Dim nums = Steps(Source(1, Path.GetFullPath(Path.Combine(dir, "../../../data/contacts.xlsx")), "Contacts"), "Mobile", "Name")
            Assert.Equal(3, nums.grdnumbers.Rows.Count)
            TickAll(nums)
            Assert.All(nums.grdnumbers.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.True(CBool(r.Cells(0).Value)))
            nums.btnnext.PerformClick()
            Assert.Equal({"9876543210 Asha", "9123456789 Mira"}, SendGrid())
            Assert.Equal("2 Records", My.MyProject.Forms.frmsendmsg.lblrecords.Text)
            Assert.False(main.pnp3.Visible)
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub AccessTableOnlyTheTickedRowsGoToTheSendGrid()
        Dim file = Path.Combine(dir, "import_agents.mdb")
        IO.File.WriteAllBytes(file, {}) ' an empty SQLite file
        SendTests.Sql(file, "create table agents (agentname TEXT, cell TEXT)")
        SendTests.Sql(file, "insert into agents values ('Kiran', '9988776655'), ('Lata', '09811122233')")
        Using dlg As New Dialogs
            Dim nums = Steps(Source(2, file, "agents"), "cell", "agentname")
            nums.grdnumbers.Rows(1).Cells(0).Value = True
            nums.btnnext.PerformClick()
            Assert.Equal({"09811122233 Lata"}, SendGrid())
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub CsvFileAfterAListTemplateWithoutNameFieldThenTheTypedMessageIsSentSignedToEachNumber()
        Dim file = Path.Combine(dir, "import_numbers.csv")
        IO.File.WriteAllText(file, "id,phone,who" & vbCrLf & "1,+919812345678,Om" & vbCrLf & "2,,Nil" & vbCrLf & "3,9000000001,Sam" & vbCrLf)
        ' Policy Holder / Customer (a list template, id 9) over an agent database of one client.
        Dim agent = Path.Combine(dir, "import_client.mdb")
        IO.File.WriteAllBytes(agent, {})
        SendTests.Sql(agent, "create table client (familycode TEXT, perscode TEXT, name TEXT, mobileno TEXT)")
        SendTests.Sql(agent, "insert into client values ('1', '1', 'Ravi', '9876500000')")
        SendTests.Sql(Path.Combine(dir, "db/BLISS.mdb"), "update CUSTOMTEMPLATE set TemplatePath=? where TemplateID=9", agent)
        FreshInstall()
        Dim web As Net.WebClient = SeedTrialAccount(5)
        Using dlg As New Dialogs
            SendTests.ShowTemplate(9)
            Assert.Equal({"9876500000 "}, SendGrid())
            Dim nums = Steps(Source(3, file), "phone")
            Assert.Equal(2, nums.grdnumbers.Rows.Count)
            TickAll(nums)
            nums.btnnext.PerformClick()
            Assert.Equal({"+919812345678 ", "9000000001 "}, SendGrid())
            Dim f As frmsendmsg = My.MyProject.Forms.frmsendmsg
            f.txtmessage.Text = "Hello all"
            For Each r As DataGridViewRow In f.grdmobilelist.Rows
                r.Cells(0).Value = True
            Next
            f.btnsend.PerformClick()
            Dim state As String = web.DownloadString("http://stub.example/state?usercode=%3CUSER-CODE%3E")
            For Each number As String In {"9812345678", "9000000001"}
                Assert.Contains("""MobileNo"": """ & number & """, ""MessageText"": ""Hello all -Demo Message From SMS Messenger""", state)
            Next
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub OutlookExpressContactsPairNumberAndName()
        Dim file = Path.Combine(dir, "import_oe.txt")
        IO.File.WriteAllLines(file, {"Uma,9811111111", "Veer,9822222222"})
        Environment.SetEnvironmentVariable("READCONTACTS_FILE", file)
        Using dlg As New Dialogs
            Dim nums = Steps(Source(7, ""), "")
            Assert.Equal(2, nums.grdnumbers.Rows.Count)
            TickAll(nums)
            nums.btnnext.PerformClick()
            Assert.Equal({"9811111111 Uma", "9822222222 Veer"}, SendGrid())
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub MsOutlookContactsThroughCreateObject()
        Dim file = Path.Combine(dir, "import_outlook.txt")
        IO.File.WriteAllLines(file, {"Zoya Khan,9833333333"})
        Environment.SetEnvironmentVariable("OUTLOOK_CONTACTS_FILE", file)
        Using dlg As New Dialogs
            Dim nums = Steps(Source(6, ""), "")
            TickAll(nums)
            nums.btnnext.PerformClick()
            Assert.Equal({"9833333333 Zoya Khan"}, SendGrid())
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub TwoNameFieldsAreRefused()
        Dim file = Path.Combine(dir, "import_two.csv")
        IO.File.WriteAllText(file, "phone,first,last" & vbCrLf & "9812345678,A,B" & vbCrLf)
        Using dlg As New Dialogs
            Assert.Null(Steps(Source(3, file), "phone", "first", "last"))
            Assert.Equal({"Can Select Only One Field !"}, dlg.Texts)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnreadableFileGivesAnEmptyNumberList()
        Dim file = Path.Combine(dir, "import_gone.txt")
        IO.File.WriteAllText(file, "phone;name" & vbCrLf & "9812345678;A" & vbCrLf)
        Using dlg As New Dialogs
            Dim src = Source(4, file)
            src.txtseparator.Text = ";"
            src.btnnext.PerformClick()
            Dim fields As frmimportnext = main.pnp3.Controls(1)
            Pick(fields.grdfieldname, fields.btnnext, "phone")
            IO.File.Delete(file)
            Dim namestep As frmimportname = main.pnp3.Controls(2)
            namestep.btnnext.PerformClick()
            Dim nums As frmimportnum = main.pnp3.Controls(3)
            Assert.Equal(0, nums.grdnumbers.Rows.Count)
            nums.btnnext.PerformClick()
            Assert.Contains("import_gone.txt", dlg.Texts(0))
            Assert.Equal({dlg.Texts(0), "Select Mobile Number !"}, dlg.Texts)
            main.Close()
        End Using
    End Sub

    ' The field step's rows as "name type".
    Private Function Fields(ByVal file As String) As String()
        Dim src = Source(3, file)
        src.btnnext.PerformClick()
        Dim f As frmimportnext = main.pnp3.Controls(1)
        Return f.grdfieldname.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & " " & r.Cells(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub CsvDateWithSlashesStaysInItsRow()
        Dim file = Path.Combine(dir, "import_dates.csv")
        IO.File.WriteAllText(file, "phone,name,joined" & vbCrLf & "9812345678,Asha,01/02/2020" & vbCrLf)
        Using dlg As New Dialogs
            Dim nums = Steps(Source(3, file), "phone", "name")
            Assert.Equal({"9812345678 Asha"}, Numbers(nums))
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub CsvColumnTypesComeFromTheDataRows()
        Dim file = Path.Combine(dir, "import_types.csv")
        IO.File.WriteAllText(file, "phone,name" & vbCrLf & "9812345678,Asha" & vbCrLf & "9123456789," & vbCrLf)
        Using dlg As New Dialogs
            Assert.Equal({"phone Numeric", "name Text"}, Fields(file))
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub CsvRowWithMoreFieldsThanTheHeaderStillListsTheFields()
        Dim file = Path.Combine(dir, "import_extra.csv")
        IO.File.WriteAllText(file, "phone,name" & vbCrLf & "9812345678,Asha,note" & vbCrLf)
        Using dlg As New Dialogs
            Assert.Equal({"phone Numeric", "name Text"}, Fields(file))
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub MissingCsvFileIsReported()
        Using dlg As New Dialogs
            Assert.Empty(Fields(Path.Combine(dir, "import_none.csv")))
            main.Close()
            Assert.Contains("import_none.csv", Assert.Single(dlg.Texts))
        End Using
    End Sub

    <Fact>
    Public Sub CsvRowShortOfTheNameFieldKeepsTheOtherRows()
        Dim file = Path.Combine(dir, "import_short.csv")
        IO.File.WriteAllText(file, "phone,id,name" & vbCrLf & "9812345678,1,Asha" & vbCrLf & "9123456789,2" & vbCrLf)
        Using dlg As New Dialogs
            Dim nums = Steps(Source(3, file), "phone", "name")
            Assert.Equal({"9812345678 Asha", "9123456789 "}, Numbers(nums))
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub
End Class
