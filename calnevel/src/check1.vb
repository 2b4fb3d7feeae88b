' Keeps a count of remaining program uses in a registry value under the local machine key,
' encrypted with cs4.StringCipher. The same encrypted text is mirrored into the nuse column of
' tblv1 through checkuse1. checkkey1 is the counting check: it creates the value on the first run,
' lowers it on later runs, and refuses once the decrypted count is below 5. checkkey11 applies the
' same threshold but writes nothing.
Imports cs4

Public Class check1
    ''' <summary>
    ''' If the registry read fails, keyvalue stays empty and the call is handled as a first run. A
    ''' first run writes 65 and reports 60 left, and 60 is under 76 so the message always shows. On
    ''' a later run a stored 65 becomes 64, and a message appears only when the new count is below
    ''' 56. A stored 4 returns False and nothing is written.
    ''' </summary>
    Function checkkey1() As Boolean
        Dim cu As New checkuse1

        Dim keyvalue As String = ""

        Dim p1 As New cs4.StringCipher

        Dim nuse1 As Double

        Try

            keyvalue = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey("TORTERO", True).GetValue("test1")
        Catch ex As Exception

        End Try
        If keyvalue = "" Then
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).CreateSubKey("TORTERO")
            Dim tempnuse As Integer = 65
            nuse1 = tempnuse - 5
            My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey("TORTERO", True).SetValue("test1", p1.EncryptString128Bit(tempnuse.ToString, "<license-passphrase>"))

            Dim strsql4 As String = "update tblv1 set nuse='" + p1.EncryptString128Bit(tempnuse.ToString, "<license-passphrase>") + "'"
            cu.insertdata1(strsql4)
            If (nuse1 < 76) Then
                MsgBox("You have " + nuse1.ToString + " number of use(s) left in this computer. It will be converted to FREE LITE edition at the end of the trial.", MsgBoxStyle.Information, "Information")
            End If
            Return True
        Else

            If (Convert.ToDouble(p1.DecryptString128Bit(keyvalue, "<license-passphrase>")) < 5) Then
                Return False
            Else
                Dim tempnuse As Double = Convert.ToDouble(p1.DecryptString128Bit(keyvalue, "<license-passphrase>")) - 1
                nuse1 = tempnuse
                My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey("TORTERO", True).SetValue("test1", p1.EncryptString128Bit(tempnuse.ToString, "<license-passphrase>"))

                Dim strsql4 As String = "update tblv1 set nuse='" + p1.EncryptString128Bit(tempnuse.ToString, "<license-passphrase>") + "'"
                cu.insertdata1(strsql4)
                If (nuse1 < 56) Then
                    MsgBox("You have " + nuse1.ToString + " number of use(s) left in this computer.", MsgBoxStyle.Information, "Information")

                End If
                Return True

            End If
        End If

    End Function
    ''' <summary>
    ''' A missing subkey makes GetValue throw, and the exception is caught as False. A missing value
    ''' gives Nothing, which equals "" in Visual Basic, so it also returns False. Undecryptable text
    ''' and any count under 5 return False as well.
    ''' </summary>
    Function checkkey11() As Boolean
        Try
            Dim p1 As New cs4.StringCipher

            Dim keyvalue As String = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE", True).OpenSubKey("TORTERO", True).GetValue("test1")
            If keyvalue = "" Then
                Return False
            Else
                If (Convert.ToDouble(p1.DecryptString128Bit(keyvalue, "<license-passphrase>")) < 5) Then
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
