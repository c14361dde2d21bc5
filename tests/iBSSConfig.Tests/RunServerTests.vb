Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>Run Server Console on a plain configuration, and the Java server run.</summary>
Public Class RunServerTests

    <Fact>
    Public Sub RunServerConsole_StartsTheSynchronizerWithTheSelectedFile_FromMenuToolbarAndDoubleClick()
        ' No file is selected explicitly; each of the three triggers is expected to pass the only
        ' listed file.
        PrepareProgramDir(SssFile("plain run.sss", Config("1028", "ibss_ss")))

        Dim messages = WithMainWindow(
            Sub(main)
                main.mnuExecute.PerformClick()
                main._tbExecute_Button1.PerformClick()
                ' OnDoubleClick is protected, so it is invoked through reflection to raise the
                ' list's double-click without mouse input.
                main.LVConfig.GetType().GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.LVConfig, {EventArgs.Empty})
            End Sub)

        Assert.Empty(messages)
        ' The file's name holds a space and reaches the server as one argument.
        Dim sExpected As String = "/F """ & ProgramDir & "\lib\plain run.sss"""
        ' One line is recorded per trigger, and Recorded waits until all three exist.
        Assert.Equal({sExpected, sExpected, sExpected}, Recorded(Path.Combine(ProgramDir, "iBSrvSyn.log"), 3))
    End Sub

    <Fact>
    Public Sub JavaServer_StartsRunServerWithEachSelectedConfigurationButEService()
        CreateDatabase("ibss_sms", 6)
        CreateDatabase("ibss_ss", 6)
        ' eservice.sss (product 4010) is expected to be left out of the run.
        PrepareProgramDir(SssFile("ss.sss", Config("1028", "ibss_ss")),
                          SssFile("ora.sss", Config("4009", "ibss_sms", ldbp:=2)),
                          SssFile("eservice.sss", Config("4010", "ibss_none")))

        Dim messages = WithMainWindow(
            Sub(main)
                SelectFiles(main, "ss.sss", "ora.sss", "eservice.sss")
                main.mnuExecuteJS_Click(main.mnuExecuteJS, EventArgs.Empty)
            End Sub)

        Assert.Empty(messages)
        ' The Oracle configuration (ldbp 2) passes the TNS name that the driver reports.
        Dim sRun As String() = Recorded(Path.Combine(ProgramDir, "RunServer.log"), 1)
        Assert.Equal(1, sRun.Length)
        ' All configurations reach a single RunServer call, separated by spaces, each as
        ' product;dsn-or-TNS;user;password;ldbp.
        Assert.Equal({"1028;ibss_ss;ibss_user;pw;1", "4009;localhost;ibss_user;pw;2"}, sRun(0).Split(" "c).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub JavaServer_StartsNothingWhenADatabaseIsNoLNBackend()
        CreateDatabase("ibss_sms", 6)
        ' ibss_ss reports backend version 5 instead of 6, which should stop both configurations
        ' from starting.
        CreateDatabase("ibss_ss", 5)
        PrepareProgramDir(SssFile("sms.sss", Config("4009", "ibss_sms")), SssFile("ss.sss", Config("1028", "ibss_ss")))

        WithMainWindow(
            Sub(main)
                SelectFiles(main, "sms.sss", "ss.sss")
                main.mnuExecuteJS_Click(main.mnuExecuteJS, EventArgs.Empty)
            End Sub)

        ' Only 3 seconds are waited because no line is expected; an empty result means the log
        ' never appeared or stayed empty.
        Assert.Empty(Recorded(Path.Combine(ProgramDir, "RunServer.log"), 1, seconds:=3))
    End Sub
End Class
