' Tracks a use count stored encrypted in the nuse column of tblv1. Both checks read every row,
' decrypt the value with DecryptString128Bit and keep the number from the last row. Missing rows,
' failed decryption or a count below 5 yield False. Otherwise the count is decremented and
' re-encrypted into an update statement, which checkuse passes to insertdata1.
Imports System.Data.SqlServerCe

Public Class checkuse1
    Function checkuse11() As Boolean
        Dim norofrec1 As Double = 0
        Dim husecount As Integer = 0
        Dim str1 As String
        Dim entcls As New cs4.StringCipher
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()

            Dim ssq1 As New SqlCeCommand
            ssq1.Connection = con
            ssq1.CommandText = "Select nuse from tblv1"
            Dim din As SqlCeDataReader = ssq1.ExecuteReader
            Do While din.Read
                husecount += 1

                Try

                    ' Only the last row's value survives the loop; any decrypt or conversion
                    ' exception sets it to 0, which the checks below turn into False.
                    norofrec1 = Convert.ToDouble(entcls.DecryptString128Bit(din.GetString(0), "YOUR_ENCRYPTION_KEY"))
                Catch ex As Exception
                    norofrec1 = 0
                End Try
            Loop


            din.Close()
            con.Close()
        End Using
        If husecount = 0 Then
            Return False
        End If

        If norofrec1 = 0 Then
            Return False
        End If
        ' For example, a stored 7 passes and is written back as 6, while a stored 4 returns False
        ' with no update.
        If norofrec1 < 5 Then
            Return False
        End If
        norofrec1 = norofrec1 - 1
        ' Single quotes in the cipher text are doubled so the string literal stays valid SQL.
        str1 = "update tblv1 set nuse='" & entcls.EncryptString128Bit(norofrec1.ToString, "YOUR_ENCRYPTION_KEY").Replace("'", "''") & "'"

        Return True
    End Function
    Function checkuse() As Boolean
        Dim norofrec1 As Double = 0
        Dim husecount As Integer = 0
        Dim str1 As String
        Dim entcls As New cs4.StringCipher
        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()

            Dim ssq1 As New SqlCeCommand
            ssq1.Connection = con
            ssq1.CommandText = "Select nuse from tblv1"
            Dim din As SqlCeDataReader = ssq1.ExecuteReader
            Do While din.Read
                husecount += 1

                Try

                    norofrec1 = Convert.ToDouble(entcls.DecryptString128Bit(din.GetString(0), "YOUR_ENCRYPTION_KEY"))
                Catch ex As Exception
                    norofrec1 = 0
                End Try
            Loop


            din.Close()
            con.Close()
        End Using
        ' The displayed figure subtracts the floor of 5, so a stored 7 shows 2 uses left. The
        ' message appears before the checks below run.
        MsgBox("You have " & (norofrec1 - 5) & " use(s) left for this program.", MsgBoxStyle.Information, "Information")
        If husecount = 0 Then
            Return False
        End If

        If norofrec1 = 0 Then
            Return False
        End If
        If norofrec1 < 5 Then
            Return False
        End If
        norofrec1 = norofrec1 - 1
        str1 = "update tblv1 set nuse='" & entcls.EncryptString128Bit(norofrec1.ToString, "YOUR_ENCRYPTION_KEY").Replace("'", "''") & "'"
        insertdata1(str1)
        Return True
    End Function
    ''' <summary>
    ''' Runs the given statement as a non-query on its own connection. The update built above has no
    ''' WHERE clause, so every row of tblv1 receives the new value.
    ''' </summary>
    Sub insertdata1(ByVal str1 As String)

        Using con As New SqlCeConnection
            con.ConnectionString = My.Settings.Test11ConnectionString
            con.Open()
            Dim insc1 As New SqlCeCommand
            insc1.Connection = con
            insc1.CommandText = str1
            insc1.ExecuteNonQuery()
            con.Close()
        End Using
    End Sub
End Class
