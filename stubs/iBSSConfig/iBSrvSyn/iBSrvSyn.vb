' Stand-in for iBSrvSyn.exe, the synchronizer server ("/F <file>", or "/F <file> /C SMS|SS" to
' split a merge-and-split file). It appends the arguments it was started with, one run a line,
' to iBSrvSyn.log beside itself, so that a run can be checked; it does none of the server's work.
Module iBSrvSyn
    Sub Main(ByVal args As String())
        System.IO.File.AppendAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "iBSrvSyn.log"), String.Join(" ", args) & vbLf)
    End Sub
End Module
