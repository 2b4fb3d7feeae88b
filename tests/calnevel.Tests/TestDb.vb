Imports System.IO

' Every test points the one |DataDirectory| of the process at its own databases, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test fresh working and profile databases, made from the program's schema scripts in a
''' folder of their own, and points |DataDirectory| there.
''' </summary>
Public Module TestDb
    Public Function Fresh() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "calnevel-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each name As String In {"test11", "test12"}
            Dim p As New ProcessStartInfo("sqlite3", """" & Path.Combine(dir, name & ".sdf") & """")
            p.RedirectStandardInput = True
            p.UseShellExecute = False
            Using sqlite As Process = Process.Start(p)
                sqlite.StandardInput.Write(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name & ".sql")))
                sqlite.StandardInput.Close()
                sqlite.WaitForExit()
            End Using
        Next
        AppDomain.CurrentDomain.SetData("DataDirectory", dir)
        ' The program runs its screens under en-US (MDIParent1_Load sets it), so dates turn into text the same way.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US", True)
        Return dir
    End Function
End Module
