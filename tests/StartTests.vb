Imports System.Diagnostics
Imports System.IO

''' <summary>The jobs that start or end the process, run on the program as its own process.</summary>
Public Class StartTests
    Private Shared ReadOnly Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SredniaRuchomaSredniaWazona.exe")
    Private Const Title As String = "Średnia ruchoma/ważona 1.3d"

    Private Shared Function Tool(name As String, ParamArray args As String()) As String
        Dim info As New ProcessStartInfo(name, String.Join(" ", args)) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    ''' <summary>
    ''' The main window, found by the ASCII part of its title (xdotool's pattern misses the rest)
    ''' once the windows of the tests' own process are closed, then checked by its full name.
    ''' </summary>
    Private Shared Function MainWindow() As String
        Run(Sub(main)
                main.Close()
                Application.DoEvents()
            End Sub)
        Dim window = Tool("timeout", "30", "xdotool", "search", "--sync", "--onlyvisible", "--name", """ruchoma/wa.*1\.3d""")
        Assert.Equal(Title, Tool("xdotool", "getwindowname", window))
        Return window
    End Function

    Private Shared Function Instances() As Integer()
        Return Tool("pgrep", "-f", "SredniaRuchomaSredniaWazona[.]exe").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Select(AddressOf Integer.Parse).ToArray()
    End Function

    <Fact>
    Sub TheMainWindowOpens()
        Using program = Process.Start("mono", """" & Exe & """")
            Try
                MainWindow()
            Finally
                program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Sub WyczyscRestartsTheProgram()
        Dim first = Process.Start("mono", """" & Exe & """")
        Try
            MainWindow()
            Dim button = Tool("xdotool", "search", "--onlyvisible", "--name", """^Wyczy""")
            Tool("xdotool", "mousemove", "--window", button, "10", "10", "click", "1")
            Assert.True(first.WaitForExit(30000))
            MainWindow()
            Assert.Single(Instances())
        Finally
            If Not first.HasExited Then first.Kill()
            For Each id In Instances()
                Process.GetProcessById(id).Kill()
            Next
        End Try
    End Sub

End Class
