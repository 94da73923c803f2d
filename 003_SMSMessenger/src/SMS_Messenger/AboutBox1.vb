' Fills an About dialog on load with a window caption, labels from assembly info, a version read
' from frmmain.smsVersion, and fixed HTML in addBar. Clicking OK passes that same version to
' zalrovia.checkUpdate while a wait cursor shows.
Namespace SMS_Messenger
Public NotInheritable Class AboutBox1
    ''' <summary>
    ''' Static markup assigned unchanged to addBar.DocumentText on load, independent of assembly
    ''' info.
    ''' </summary>
    Dim htmlstring As String = "<h2 style=""color:blue;"">Example Software Ltd</h2><p><strong>Corporate Office</strong></p><p>100, Sample Tower<br>Sector 1, Sample City <br>Sample State- 000000</p><p>E-mail : info@company.example<br> Website : www.company.example</p><p></p><p style=""color:blue;""><strong>Development Office</strong></p><p>B-10, Ground Floor, Sample Park, Sector-2<br>Sample Town, Sample Region - 000001</p><p></p><p style=""color:red;""><strong>CUSTOMER SUPPORT</strong></p><p> <strong>Tel:</strong> +00-00-00000000, 00000000 <br><strong>Cell:</strong> +00-0000000000, +00-0000000001, +00-0000000002</p>"
    Dim zalrovia As New MidaVik.MidaVik
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            ' Fallback for an empty Title, e.g. AssemblyName "Foo.Bar" yields "Foo" because the
            ' last dot is treated as an extension.
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        ' Taken from frmmain.smsVersion rather than assembly info, matching the value checkUpdate
        ' receives.
        Me.LabelVersion.Text = String.Format("Version {0}", frmmain.smsVersion)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.addBar.DocumentText = htmlstring
    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Cursor = Cursors.WaitCursor
        ' Blocks the UI thread; the cursor reset runs only after this returns, and not if it
        ' throws.
        zalrovia.checkUpdate(frmmain.smsVersion, "SMS Messenger", True)
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub TextBoxDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TableLayoutPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel.Paint
    End Sub
End Class
End Namespace
