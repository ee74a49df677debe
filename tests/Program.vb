''' <summary>
''' The programs started as README starts them (mono, MONO_IOMAP=all, the X display of the test
''' run), and xdotool to find their windows and to type and click as a user does.
''' </summary>
Friend Module Program

    ''' <summary>The build folder: the programs, their stand-ins and this test assembly.</summary>
    Public ReadOnly Slozka As String = Path.GetDirectoryName(GetType(Program).Assembly.Location)

    Public Function Spustit(program As String, Optional argumenty As String = "", Optional slozkaProgramu As String = Nothing) As Process
        Dim cesta As String = Path.Combine(If(slozkaProgramu, Slozka), program)
        Dim info As New ProcessStartInfo("mono", """" & cesta & """ " & argumenty)
        info.UseShellExecute = False
        info.WorkingDirectory = Path.GetDirectoryName(cesta)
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

    ''' <summary>
    ''' A copy of the main program and its Help in a folder of its own, with the notice, the tip of
    ''' the day and the update check off.
    ''' </summary>
    Public Function KopieProgramu() As String
        Dim kopie As String = Soubory.NovaSlozka()
        For Each soubor As String In Directory.GetFiles(Slozka, "*", SearchOption.AllDirectories)
            Dim jmeno As String = soubor.Substring(Slozka.Length + 1)
            If jmeno.StartsWith("Help") OrElse jmeno.EndsWith(".so") OrElse jmeno.StartsWith("Password.NET.exe") OrElse jmeno.StartsWith("System.") Then
                Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(kopie, jmeno)))
                File.Copy(soubor, Path.Combine(kopie, jmeno))
            End If
        Next
        Dim config As String = Path.Combine(kopie, "Password.NET.exe.config")
        File.WriteAllText(config, File.ReadAllText(config).Replace("key=""ShowNotice"" value=""1""", "key=""ShowNotice"" value=""0""").Replace("key=""ShowTip"" value=""1""", "key=""ShowTip"" value=""0""").Replace("key=""UpdateWeeks"" value=""4""", "key=""UpdateWeeks"" value=""255"""))
        Return kopie
    End Function

    Public Sub Ukoncit(ParamArray programy As String())
        For Each program As String In programy
            Process.Start("pkill", "-f """ & program & """").WaitForExit()
        Next
    End Sub

End Module
