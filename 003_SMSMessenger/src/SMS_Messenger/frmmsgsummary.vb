Namespace SMS_Messenger
Public Class frmmsgsummary
    Private cl As New DataExportHelper
End Class
End Namespace
