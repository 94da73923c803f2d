Imports System.Reflection

''' <summary>
''' Closes each message box that opens while it lives (they are modal and would stop the test),
''' keeping their texts.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Private WithEvents timer As New Timer With {.Interval = 100}

    Public Sub New()
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

Public Module Trial
    ''' <summary>Starts the trial as a new install does: its registry key and file deleted.</summary>
    Public Sub FreshInstall()
        Try
            DeleteSetting(My.MyProject.Application.Info.Title, "Trial")
        Catch ex As ArgumentException
        End Try
        IO.File.Delete((SMS_Messenger.Module1.GetTheWindowsDirectory() & "\mscomct1").Replace("\", "/"))
    End Sub

    ''' <summary>Seeds the gateway stand-in's account that evaluation sends under (Module1's msgsendusercode, msgsenduserid).</summary>
    Public Function SeedTrialAccount(ByVal credits As Integer) As Net.WebClient
        Dim web As New Net.WebClient
        web.DownloadString("http://stub.example/seed?usercode=%3CUSER-CODE%3E&senders=SMS%20DEMO&credits=" & credits)
        Return web
    End Function
End Module
