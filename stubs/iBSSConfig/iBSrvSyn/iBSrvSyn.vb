' Stand-in for iBSrvSyn.exe, the synchronizer server ("/F <file>", or "/F <file> /C SMS|SS" to
' split a merge-and-split file). It appends the arguments it was started with, one run a line
' and an argument that holds a space in quotes, to iBSrvSyn.log beside itself, so that a run
' can be checked; it does none of the server's work.
Imports System.IO

Module iBSrvSyn
    Sub Main(ByVal args As String())
        Dim sLog As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "iBSrvSyn.log")
        ' Runs started together take turns: only the one that made the lock file appends.
        For i As Integer = 1 To 200
            Try
                Using New FileStream(sLog & ".lock", FileMode.CreateNew)
                    File.AppendAllText(sLog, String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a))) & vbLf)
                End Using
                File.Delete(sLog & ".lock")
                Exit For
            Catch ex As IOException
                Threading.Thread.Sleep(25)
            End Try
        Next
    End Sub
End Module
