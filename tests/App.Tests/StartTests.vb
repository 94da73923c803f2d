Public Class StartTests
    <Fact>
    Public Sub MainFormShowsVersionAndOpensEachScreenIntoPnp()
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            Assert.Equal(SMS_Messenger.Module1.version, main.smsVersion)
            For Each pair As String() In {New String() {"btnsend", "frmsendmsg"}, New String() {"btnsetup", "frmmsgsetup"}, New String() {"btnusage", "MessageDetailsForm"}, New String() {"btnrecharge", "frmrecharge"}, New String() {"btnappointment", "frmappointment"}}
                DirectCast(main.Controls(pair(0)), Button).PerformClick()
                Assert.Equal(pair(1), main.pnp.Controls(0).Name)
            Next
            main.Close()
            Assert.Empty(dlg.Texts)
        End Using
    End Sub
    <Fact>
    Public Sub ScreenOpenedAgainStartsAfreshAndLoadsOnce()
        Using dlg As New Dialogs
            Dim main As frmmain = My.MyProject.Forms.frmmain
            main.Show()
            main.btnusage.PerformClick()
            main.btnrecharge.PerformClick()
            main.btnusage.PerformClick()
            Assert.Equal(8, DirectCast(main.pnp.Controls(0), MessageDetailsForm).grdmsgdt.Columns.Count)
            main.Close()
        End Using
    End Sub
End Class
