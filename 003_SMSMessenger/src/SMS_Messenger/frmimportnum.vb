Namespace SMS_Messenger
Public Class frmimportnum
    Private cl As New DataExportHelper
End Class
End Namespace
