Namespace BlissLicense
    ''' <summary>
    ''' This machine's fingerprint: a hash of the key with the machine's name, processor count,
    ''' operating system and system folder, the same on every call on one machine.
    ''' </summary>
    Public Class FingerPrint
        Public Shared Function Value(ByVal key As String) As String
            Dim text As String = key & "|" & Environment.MachineName & "|" & Environment.ProcessorCount & "|" & Environment.OSVersion.ToString() & "|" & Environment.SystemDirectory
            Dim hash() As Byte = System.Security.Cryptography.MD5.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))
            Return BitConverter.ToString(hash).Replace("-", "")
        End Function
    End Class
End Namespace
