Imports System.IO
Public Class Form1
    Public wc1 As System.Net.WebClient
    ''' <summary>
    ''' Any exception that escapes updateall1, such as a failed version download or a first line
    ''' that is not a number, ends up in this message box. The per-file failures inside it are
    ''' reported there and never reach this handler.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            updateall1()
        Catch ex As Exception
            MsgBox("Error." + vbCrLf + ex.Message, MsgBoxStyle.Information, "Information")
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns False as soon as a process with a visible main window has a title that contains the
    ''' target text, compared in lower case. Processes without a window have an empty title and are
    ''' skipped.
    ''' </summary>
    Public Function appwindowclosed() As Boolean
        Dim p As System.Diagnostics.Process
        Dim procs() As System.Diagnostics.Process = System.Diagnostics.Process.GetProcesses
        For Each p In procs
            If p.MainWindowTitle.Length > 0 Then
                If p.MainWindowTitle.ToLower.Contains("manage my paisa") Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function
    Sub updateall1()
        Dim versionfile1 As String = System.IO.Path.GetTempFileName()
        ' wc1 is created in Form1_Load, so this call depends on the form having loaded first.
        wc1.DownloadFile(My.Settings.updatesite1 & "version2.txt", versionfile1)
        Dim verinfo1() As String
        verinfo1 = System.IO.File.ReadAllLines(versionfile1)
        If Convert.ToDouble(verinfo1(0)) <= My.Settings.curver1 Then
            MsgBox("No update available.Please check again later.", MsgBoxStyle.Information, "Information")
        Else
            If appwindowclosed() = False Then
                MsgBox("Please close SolteVik and then try again", MsgBoxStyle.Information, "Information")
                label1.Visible = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            label1.Visible = False
            ' A marker string anywhere in the version file asks for confirmation before going on,
            ' and the user can cancel here.
            If File.ReadAllText(versionfile1).Contains("sdf") Then
                If MsgBox("Since this is a new upgrade, your current data files will be lost. Press yes to continue.", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            Dim strserverurl As String = My.Settings.updatesite1 & "update1/"
            Dim strtemppath As String = System.IO.Path.GetTempPath
            ' Every file is downloaded to the temp folder before anything is copied. A failed
            ' download therefore leaves the installed files untouched.
            For f = 1 To verinfo1.Length - 1
                Dim strtempfilepath As String
                Try
                    strtempfilepath = pathinsidefolder(strtemppath, verinfo1(f))
                    Dim download1 As System.Threading.Tasks.Task = wc1.DownloadFileTaskAsync(New Uri(strserverurl & verinfo1(f)), strtempfilepath)
                    ' This loop keeps the window responsive, so the progress handler can update
                    ' the bar while the download runs.
                    While Not download1.IsCompleted
                        Application.DoEvents()
                    End While
                    ' Any download error is rethrown here, which sends it to the Catch below.
                    download1.GetAwaiter().GetResult()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
                    Exit Sub
                End Try
            Next
            ' If a copy fails partway through, the earlier files have already been overwritten,
            ' but the stored version is not updated.
            For f = 1 To verinfo1.Length - 1
                Dim strtempfilepath As String
                Try
                    strtempfilepath = pathinsidefolder(strtemppath, verinfo1(f))
                    System.IO.File.Copy(strtempfilepath, pathinsidefolder(System.IO.Path.GetDirectoryName(Application.ExecutablePath), verinfo1(f)), True)
                    System.IO.File.Delete(strtempfilepath)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
                    Exit Sub
                End Try
            Next
            ' The new version is saved only after every file has been copied. An interrupted
            ' update is therefore offered again next time.
            My.Settings.curver1 = Convert.ToDouble(verinfo1(0))
            My.Settings.Save()
            MsgBox("Update completed successfully. Please restart the application.", MsgBoxStyle.Information, "Information")
            ToolStripProgressBar1.Value = 0
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Resolves name against basedir and throws unless the result lies strictly inside it. For
    ''' example, with a base of C:\Temp\, the name "..\a.dll" resolves to C:\a.dll and is rejected.
    ''' </summary>
    Private Function pathinsidefolder(ByVal basedir As String, ByVal name As String) As String
        Dim root As String = System.IO.Path.GetFullPath(basedir)
        If Not root.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
            root &= System.IO.Path.DirectorySeparatorChar
        End If
        Dim full As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(root, name))
        If Not full.StartsWith(root, StringComparison.OrdinalIgnoreCase) OrElse full.Length = root.Length Then
            Throw New System.IO.IOException("Invalid file name in update list: " & name)
        End If
        Return full
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        wc1 = New System.Net.WebClient()
        AddHandler wc1.DownloadProgressChanged, AddressOf Me.webClient_DownloadProgressChanged

        Me.MaximizeBox = False
        ' A stored version of 0 is raised to 0.09, so any published version above that counts as
        ' newer.
        If My.Settings.curver1 = 0 Then
            My.Settings.curver1 = 0.09
            My.Settings.Save()
        End If
        label1.Visible = False
    End Sub
    Private Sub webClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ToolStripProgressBar1.Value = e.ProgressPercentage
    End Sub
End Class
