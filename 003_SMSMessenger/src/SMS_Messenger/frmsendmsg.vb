Namespace SMS_Messenger
Public Class frmsendmsg
    Private cl As New DataExportHelper
End Class
End Namespace
