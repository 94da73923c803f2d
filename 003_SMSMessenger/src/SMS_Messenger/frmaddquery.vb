Namespace SMS_Messenger
Public Class frmaddquery
    Private cl As New DataExportHelper
End Class
End Namespace
