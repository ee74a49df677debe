''' <summary>
''' Each program is started as README starts it (mono, MONO_IOMAP=all, the X display of the test
''' run) and must come up to its window.
''' </summary>
Public Class Spusteni

    Private Shared Function Okno(program As String, argumenty As String, titulek As String) As Boolean
        Dim info As New ProcessStartInfo("mono", """" & program & """ " & argumenty)
        info.UseShellExecute = False
        info.WorkingDirectory = Path.GetDirectoryName(program)
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using proces As Process = Process.Start(info)
            Try
                For i As Integer = 1 To 60
                    Threading.Thread.Sleep(500)
                    Dim hledani As New ProcessStartInfo("xdotool", "search --name """ & titulek & """")
                    hledani.UseShellExecute = False
                    hledani.RedirectStandardOutput = True
                    Using xdotool As Process = Process.Start(hledani)
                        Dim okna As String = xdotool.StandardOutput.ReadToEnd()
                        xdotool.WaitForExit()
                        If okna.Trim() <> "" Then Return True
                    End Using
                Next
                Return False
            Finally
                If Not proces.HasExited Then proces.Kill()
            End Try
        End Using
    End Function

    <Fact>
    Public Sub HlavniOknoPoUvodniObrazovce()
        Assert.True(Okno(Path.Combine(Program.Slozka, "Password.NET.exe"), "", "Password.NET - Neregistrovan"))
    End Sub

    <Fact>
    Public Sub OknoNapovedy()
        Assert.True(Okno(Path.Combine(Program.Slozka, "Help", "Password.NET Help.exe"), "", "k programu Password.NET"))
    End Sub

    <Fact>
    Public Sub OknoOdinstalace()
        Assert.True(Okno(Path.Combine(Program.Slozka, "Password.NET Uninstall.exe"), "", "Odinstalace Password.NET"))
    End Sub

End Class
