Public Class StartTests
    <Fact>
    Public Sub Start_ShowsOperatorFromMasterInHeader()
        Using app As New App()
            Assert.Equal("H1249MT", app.Header(1))
            Assert.Equal("1", app.Header(8))
            Assert.Equal("山田 太郎", app.Header(9))
            Assert.Equal("フリー処理", app.Text("lbl処理区分"))
        End Using
    End Sub

    ' The program ends at the message, so this runs it as a process of its own (NoDatabaseRun).
    <Fact>
    Public Sub Start_NoDatabase_EndsAtMessageWithoutScreenOrSettingsWrite()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "h1249mt-nodb")
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "INI"))
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        For Each f As String In IO.Directory.GetFiles(bin)
            IO.File.Copy(f, IO.Path.Combine(dir, IO.Path.GetFileName(f)), True)
        Next
        IO.File.Copy(IO.Path.Combine(bin, "INI", "初期設定.xml"), IO.Path.Combine(dir, "INI", "初期設定.xml"), True)
        Dim run As New Process With {.StartInfo = New ProcessStartInfo(IO.Path.Combine(dir, "H1249MT.Tests.exe")) With
            {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}}
        run.Start()
        Assert.True(run.WaitForExit(30000))
        Assert.Equal("H1249MT:データベースに接続できませんでした。強制終了いたします。", run.StandardOutput.ReadToEnd().Trim())
        ' Without ending there, Shown looks up the operator with no connection and fails. (Mono's
        ' own teardown may print a finalizer error through the form's Dispose.)
        Assert.DoesNotContain("mFrmH1249MT.subTANTO_Get", run.StandardError.ReadToEnd())
        Assert.Contains("<Xml担当者>00001<", IO.File.ReadAllText(IO.Path.Combine(dir, "INI", "初期設定.xml")))
    End Sub

End Class

''' <summary>The test assembly run as a program: starts H1249MT against a closed port and writes
''' each dialog that opens.</summary>
Public Module NoDatabaseRun
    Public Sub Main()
        Using New App(Function(ini) ini.Replace("Port=55432", "Port=1"),
                      Function(f)
                          Console.WriteLine(App.Describe(f))
                          Return DialogResult.OK
                      End Function)
        End Using
    End Sub
End Module
