Namespace SMS_Messenger
Public Class frmaddmergenext
    Private cl As New DataExportHelper
End Class
End Namespace
