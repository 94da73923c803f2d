Imports SMS_Messenger.Module1

Public Class MergeTests
    Private ReadOnly cl As New DataExportHelper

    ''' <summary>An agent database (an SQLite file, as the Jet stand-in opens it) with one table.</summary>
    Private Function AgentDb(ByVal name As String) As String
        Dim file As String = GetAppPath() & "/" & name
        IO.File.WriteAllBytes(file, New Byte() {})
        cl.excelaccesscon(file, "Access")
        exlaccesscon.Open()
        For Each sql As String In {"create table people (name TEXT, mobile TEXT, duedate DATETIME, amount DOUBLE)", "insert into people values ('Asha','9876543210',#{1}#,1500)", "insert into people values ('O''Neil','9876500000',#{2}#,900)", "insert into people values ('O''Neil','9876511111',#{30}#,700)"}
            Dim cmd As New OleDb.OleDbCommand(System.Text.RegularExpressions.Regex.Replace(sql, "\{(\d+)\}", Function(m) Date.Today.AddDays(m.Groups(1).Value).ToString("MM\/dd\/yyyy")), exlaccesscon)
            cmd.ExecuteNonQuery()
        Next
        exlaccesscon.Close()
        Return file
    End Function

    ''' <summary>Message Merge, then the menu entry: "New Template" or the template with this id.</summary>
    Private Function OpenWizard(ByVal main As frmmain, ByVal id As Object) As frmaddmerge
        main.btnmerge.PerformClick()
        main.mergemenu.Items.Cast(Of ToolStripItem).First(Function(i) Equals(i.Tag, id)).PerformClick()
        Return main.pnp3.Controls(0)
    End Function

    Private Function Saved(ByVal id As String) As DataRow
        Return cl.DSecond("*", "TEMPLATE", "TemplateID=" & id).Tables(0).Rows(0)
    End Function

    <Fact>
    Public Sub NewAccessTemplateIsSavedWithItsDateCondition()
        Dim file As String = AgentDb("agent8.mdb")
        cl.clearlist("TEMPLATE", "TemplateName='Dues8'")
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            Dim src As frmaddmerge = OpenWizard(main, Nothing)
            src.txttempname.Text = "Dues8"
            src.cmbsource.SelectedIndex = 1
            src.txtaccessfile.Text = file
            src.btnpassword.PerformClick()
            src.cmbaccesstable.Text = "people"
            src.btnnext.PerformClick()
            Dim nxt As frmaddmergenext = main.pnp3.Controls(1)
            nxt.grdtempfields.Rows(1).Cells(2).Value = True
            nxt.txtmsg.Text = "Dear <name>, Rs.<amount> is due on <duedate>."
            Assert.Equal({"name", "Text", "mobile", "Text", "duedate", "Date/Time", "amount", "Numeric"}, nxt.grdtempfields.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) {r.Cells(0).Value, r.Cells(1).Value}).ToArray())
            nxt.chkduplicate.Checked = True
            nxt.btncondition.PerformClick()
            Dim q As frmaddquery = main.pnp2.Controls("frmaddquery")
            Assert.False(main.pnp3.Visible)
            q.cmbfield.Text = "duedate"
            q.btndate.PerformClick()
            Dim fb As Formubuild = My.MyProject.Forms.Formubuild
            Assert.Equal({"System Date"}, fb.CmbField.Items.Cast(Of String).ToArray())
            fb.CmbField.SelectedItem = "System Date"
            fb.CmbOp.SelectedItem = "+"
            fb.ValText.Text = "5"
            fb.OkButton.PerformClick()
            Assert.Equal("<<SysDate>>+5", q.Txtread.Text)
            Assert.Equal(Date.Today.AddDays(5), CDate(q.TextBox1.Text))
            q.cmboperator.Text = "<="
            q.btnadd.PerformClick()
            ' A field of another type gets the system day, month or year.
            q.cmbfield.Text = "amount"
            q.btndate.PerformClick()
            fb = My.MyProject.Forms.Formubuild
            Assert.Equal({"System Day", "System Month", "System Year"}, fb.CmbField.Items.Cast(Of String).ToArray())
            fb.CmbField.SelectedItem = "System Year"
            fb.OkButton.PerformClick()
            Assert.Equal({"<<SysYear>>", CStr(Date.Today.Year)}, {q.Txtread.Text, q.TextBox1.Text})
            q.cmboperator.Text = "<"
            q.btnadd.PerformClick()
            q.cmbfield.Text = "name"
            q.cmboperator.Text = "="
            q.TextBox1.Text = "O'Neil"
            q.btnadd.PerformClick()
            q.btnok.PerformClick()
            Assert.True(main.pnp3.Visible)
            nxt.btnfinish.PerformClick()
            Assert.Equal({"Template Saved Succesfully !"}, dlg.Texts)
            Assert.Equal(0, main.pnp3.Controls.Count)
            Dim row As DataRow = cl.DSecond("*", "TEMPLATE", "TemplateName='Dues8'").Tables(0).Rows(0)
            Assert.True(row("TemplateID") > 1000)
            Assert.Equal({"Ms Access", file, "people", "mobile", "Text", "Dear <name>, Rs.<amount> is due on <duedate>."}, {row("TemplateDS"), row("TemplatePath"), row("AdditionalInfo"), row("MobileField"), row("MobileFieldType"), row("TempMessage")})
            Assert.True(row("REMOVEDUPLICATE"))
            Assert.Equal("#" & Date.Today.AddDays(5).ToString("MM\/dd\/yyyy") & "# >= [duedate] and " & Date.Today.Year & " > [amount] and [name] = <O<<Neil<", row("Condition"))
            ' The saved condition selects from the source as the merge does.
            TemplateCondition = row("Condition").Replace("<", "'")
            Assert.Equal(1, cl.gettabledata("*", "people", TemplateCondition, "Access").Tables(0).Rows.Count)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EditRewritesTheTemplateAndOnlyId1000ItsPath()
        Dim file As String = AgentDb("agent8e.mdb")
        Dim moved As String = AgentDb("agent8m.mdb")
        cl.clearlist("TEMPLATE", "TemplateID in (1000,8800)")
        For Each id As String In {"1000", "8800"}
            cl.Insertrec("TemplateID,TemplateName,TemplateDS,TemplatePath,AdditionalInfo,MobileField,MobileFieldType,TempMessage,Condition", "TEMPLATE", id & ",'Edit" & id & "','Ms Access','" & file & "','people','mobile','Text','Hi <name>','[amount] > 5'")
        Next
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            For Each id As Integer In {1000, 8800}
                Dim src As frmaddmerge = OpenWizard(main, id)
                Assert.False(src.txttempname.Enabled)
                Assert.Equal("people", src.cmbaccesstable.Text)
                src.txtaccessfile.Text = moved
                src.btnnext.PerformClick()
                Dim nxt As frmaddmergenext = main.pnp3.Controls(1)
                Assert.Equal(Of Object)(True, nxt.grdtempfields.Rows(1).Cells(2).Value)
                nxt.grdtempfields.Rows(0).Cells(2).Value = True
                Assert.Equal("Hi <name>", nxt.txtmsg.Text)
                nxt.txtmsg.Text = "Bye <mobile> " & id
                nxt.btnfinish.PerformClick()
            Next
            main.Close()
            Assert.Equal({"Template Saved Succesfully !", "Template Saved Succesfully !"}, dlg.Texts)
        End Using
        Assert.Equal({"name", "Bye <mobile> 1000", "[amount] > 5", moved}, {Saved(1000)("MobileField"), Saved(1000)("TempMessage"), Saved(1000)("Condition"), Saved(1000)("TemplatePath")})
        Assert.Equal({"name", "Bye <mobile> 8800", file}, {Saved(8800)("MobileField"), Saved(8800)("TempMessage"), Saved(8800)("TemplatePath")})
    End Sub

    <Fact>
    Public Sub ExcelTemplateWithADateConditionFindsItsRowsOnTheSendScreen()
        cl.clearlist("TEMPLATE", "TemplateName='Dues5'")
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            Dim src As frmaddmerge = OpenWizard(main, Nothing)
            src.txttempname.Text = "Dues5"
            src.cmbsource.SelectedIndex = 2
            ' The file dialog's OK, as Browse gets it: the path and the sheet list.
            src.cdtemplate.FileName = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../data/dues.xlsx"))
            GetType(FileDialog).GetMethod("OnFileOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(src.cdtemplate, {New ComponentModel.CancelEventArgs})
            src.btnnext.PerformClick()
            Dim nxt As frmaddmergenext = main.pnp3.Controls(1)
            nxt.grdtempfields.Rows(1).Cells(2).Value = True
            nxt.txtmsg.Text = "Dear <name>, pay by <duedate>."
            nxt.btncondition.PerformClick()
            Dim q As frmaddquery = main.pnp2.Controls("frmaddquery")
            q.cmbfield.Text = "duedate"
            q.cmboperator.Text = "<="
            q.TextBox1.Text = "20/12/2026"
            q.btnadd.PerformClick()
            q.btnok.PerformClick()
            nxt.btnfinish.PerformClick()
            main.btnsend.PerformClick()
            Dim f As frmsendmsg = main.pnp.Controls("frmsendmsg")
            f.cmbtemplate.SelectedValue = cl.DFirst("TemplateID", "TEMPLATE", "TemplateName='Dues5'")
            f.btnshow.PerformClick()
            Assert.Equal({"Template Saved Succesfully !"}, dlg.Texts)
            Assert.Equal("9876543210", f.grdmobilelist.Rows.Cast(Of DataGridViewRow).Single().Cells(1).Value)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EditKeepsTheStoredConditionThroughAnUntouchedConditionStep()
        Dim file As String = AgentDb("agent6.mdb")
        cl.clearlist("TEMPLATE", "TemplateID=8600")
        cl.Insertrec("TemplateID,TemplateName,TemplateDS,TemplatePath,AdditionalInfo,MobileField,MobileFieldType,TempMessage,Condition", "TEMPLATE", "8600,'Edit8600','Ms Access','" & file & "','people','mobile','Text','Hi <name>','[name] = <Asha<'")
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            OpenWizard(main, 8600).btnnext.PerformClick()
            Dim nxt As frmaddmergenext = main.pnp3.Controls(1)
            nxt.btncondition.PerformClick()
            DirectCast(main.pnp2.Controls("frmaddquery"), frmaddquery).btnok.PerformClick()
            nxt.btnfinish.PerformClick()
            main.Close()
            Assert.Equal({"Template Saved Succesfully !"}, dlg.Texts)
        End Using
        Assert.Equal("[name] = <Asha<", Saved(8600)("Condition"))
    End Sub

    <Fact>
    Public Sub SourceStepTellsAnUnreadableFileAndChecksAgainAfterAMistake()
        Dim file As String = AgentDb("agent8n.mdb")
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            Dim src As frmaddmerge = OpenWizard(main, Nothing)
            src.cmbsource.SelectedIndex = 1
            src.txtaccessfile.Text = file & ".missing"
            src.btnpassword.PerformClick()
            src.btnnext.PerformClick()
            Assert.Equal({"Cannot Open File !", "Enter Name !"}, dlg.Texts)
            src.txttempname.Text = "Dues8n"
            src.txtaccessfile.Text = file
            src.btnpassword.PerformClick()
            src.cmbaccesstable.Text = "people"
            src.btnnext.PerformClick()
            Assert.Equal(4, DirectCast(main.pnp3.Controls(1), frmaddmergenext).grdtempfields.Rows.Count)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FormubuildWritesTheDayAndMonthTokens()
        Dim file As String = AgentDb("agent8t.mdb")
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            Dim src As frmaddmerge = OpenWizard(main, Nothing)
            src.txttempname.Text = "Dues8t"
            src.cmbsource.SelectedIndex = 1
            src.txtaccessfile.Text = file
            src.btnpassword.PerformClick()
            src.cmbaccesstable.Text = "people"
            src.btnnext.PerformClick()
            DirectCast(main.pnp3.Controls(1), frmaddmergenext).btncondition.PerformClick()
            Dim q As frmaddquery = main.pnp2.Controls("frmaddquery")
            q.cmbfield.Text = "amount"
            Dim tokens As New List(Of String)
            For Each pick As String() In {({"System Day", "None", ""}), ({"System Month", "+", "2"})}
                q.btndate.PerformClick()
                Dim fb As Formubuild = My.MyProject.Forms.Formubuild
                fb.CmbField.SelectedItem = pick(0)
                fb.CmbOp.SelectedItem = pick(1)
                fb.ValText.Text = pick(2)
                fb.OkButton.PerformClick()
                tokens.Add(q.Txtread.Text)
            Next
            Assert.Equal({"<<SysDay>>", "<<SysMonth>>+2"}, tokens)
            main.Close()
        End Using
    End Sub
End Class
