' Runs the automatic import in the background and then opens the transactions window if new
' transactions appeared. Load checks that accounts exist and are supported, records the tr1 row
' count, and starts autoimport12 on an STA thread together with Timer1. Each tick checks whether
' the thread has ended. Once it has, the row count is taken again and compared with the one taken
' at load, and the form closes itself.
Imports System.Data.SqlServerCe
Imports System.Data
Public Class automatic1
    Public t1 As System.Threading.Thread
    Public initial1 As Integer
    Public final1 As Integer
    Private Sub automatic1_FormClosed(ByVal sender As Object, _
ByVal e As System.Windows.Forms.FormClosedEventArgs) _
Handles Me.FormClosed
        date1.Refresh()
    End Sub
    Private Sub automatic1_FormClosing(ByVal sender As Object, _
ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' t1 is Nothing when Load returned early; that exception, like any from Abort, is
        ' swallowed so closing always proceeds.
        Try
            If Me.t1.IsAlive Then Me.t1.Abort()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub automatic1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.PictureBox1.Visible = False
        'check installation
        Dim is1 As New intall1

        ' With no accounts, any existing ball12 instance is closed and then shown as a child of
        ' MDIParent1.
        If is1.getaccounts() = 0 Then
            MsgBox("Please setup the software by adding accounts.", MsgBoxStyle.Information, "information")
            Try
                ball12.Close()
            Catch ex As Exception

            End Try
            ball12.MdiParent = MDIParent1
            ball12.Show()
            ' Close is queued with BeginInvoke so that it runs after Load returns.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Return
        End If

        If is1.getsupportedaccounts() = 0 Then
            MsgBox("Your accounts are not supported for autoimport. Please download the available updates or contact support@finance-helpdesk.example.", MsgBoxStyle.Information, "Information")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Return
        End If

        Me.PictureBox1.Visible = True


        Dim db1 As New database1
        If db1.checkaccounts() > 0 Then
            
        Else
            MsgBox("Please add accounts.", MsgBoxStyle.Information, "Information")
            ' Neither the thread nor the timer is started, so the window closes as above.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Return

        End If
        ' initial1 is the tr1 row count before importing; Timer1_Tick compares it with final1 to
        ' decide whether anything was imported.
        Me.initial1 = 0
        Me.final1 = 0
        Me.initial1 = Me.getidcnt1()
        Me.t1 = New System.Threading.Thread(AddressOf autoimport12)
        Me.t1.SetApartmentState(Threading.ApartmentState.STA)
        Me.t1.Start()
        Timer1.Start()

    End Sub
    ''' <summary>
    ''' Returns the number of rows in tr1, or 0 if the count cannot be converted.
    ''' </summary>
    Public Function getidcnt1() As Integer
        Dim dbconnection As New SqlCeConnection

        Dim dbcommand As SqlCeCommand

        Dim dbreader1 As SqlCeDataReader
        dbconnection.ConnectionString = My.Settings.Test11ConnectionString
        dbconnection.Open()
        dbcommand = New SqlCeCommand
        dbcommand.Connection = dbconnection

        Dim count1 As Integer = 0
        dbcommand.CommandText = "Select count(*) from tr1"

        dbreader1 = dbcommand.ExecuteReader()
        Do While dbreader1.Read()
            Try
                count1 = Convert.ToInt32(dbreader1.GetValue(0))
            Catch ex As Exception

            End Try


        Loop
        dbreader1.Close()
        dbconnection.Close()
        Return count1

    End Function
    Public Sub autoimport12()
        ' autoimport1 reports per-bank errors itself. Any other failure is shown here and the
        ' thread ends.
        Try
            Dim importall1 As New autoimportallaccounts1
            importall1.autoimport1()
        Catch ex As Exception
            MsgBox("Error importing. " & ex.Message, MsgBoxStyle.Information, "Information")
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick returns at once until the import thread ends; the timer is stopped before the
        ' database is queried, so the comparison runs only once.
        If t1.IsAlive Then Return
        Me.Timer1.Stop()
        Me.final1 = Me.getidcnt1()
        ' Example: 120 rows at load and 135 after the import differ, so transall1 is reopened;
        ' equal counts close the form without showing it.
        If final1 = initial1 Then

        Else
            Try
                transall1.Close()
            Catch ex As Exception

            End Try
            transall1.MdiParent = MDIParent1
            transall1.Show()
        End If


        Me.Close()
    End Sub
End Class
