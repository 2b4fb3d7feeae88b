''' <summary>
''' Reports whether a key string, decrypted with a fixed passphrase, contains "Platinum".
''' </summary>
Public Class cedition1

    Public Function checkedition(ByVal strkey1 As String) As Boolean
        Dim objcs As New cs4.StringCipher
        Dim blo1 As Boolean = False
        If objcs.DecryptString128Bit(strkey1, "YOUR_LICENSE_PASSPHRASE").Contains("Platinum") = True Then
            blo1 = True
        End If
        Return blo1
    End Function

End Class
