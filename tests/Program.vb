''' <summary>
''' The programs started as README starts them (mono, MONO_IOMAP=all, the X display of the test
''' run), and xdotool to find their windows and to type and click as a user does.
''' </summary>
Friend Module Program

    ''' <summary>The build folder: the programs, their stand-ins and this test assembly.</summary>
    Public ReadOnly Slozka As String = Path.GetDirectoryName(GetType(Program).Assembly.Location)

    Public Function Spustit(program As String, Optional argumenty As String = "") As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Slozka, program) & """ " & argumenty)
        info.UseShellExecute = False
        info.WorkingDirectory = Path.GetDirectoryName(Path.Combine(Slozka, program))
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(info)
    End Function

    Public Function Xdotool(argumenty As String) As String
        Dim info As New ProcessStartInfo("xdotool", argumenty)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            Dim vystup As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return vystup.Trim()
        End Using
    End Function

    ''' <summary>The id of the first window whose title matches, or "" after 30 seconds.</summary>
    Public Function CekejNaOkno(titulek As String) As String
        For i As Integer = 1 To 60
            Dim okna As String = Xdotool("search --name """ & titulek & """")
            If okna <> "" Then Return okna.Split(CChar(vbLf))(0)
            Threading.Thread.Sleep(500)
        Next
        Return ""
    End Function

    Public Sub Ukoncit(ParamArray programy As String())
        For Each program As String In programy
            Process.Start("pkill", "-f """ & program & """").WaitForExit()
        Next
    End Sub

End Module
