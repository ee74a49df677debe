''' <summary>Job 15 and the help part of job 12: the Help program, its search and its start.</summary>
Public Class Napoveda

    ''' <summary>
    ''' Types slovo into the Help window and returns the results page the search writes, read as
    ''' windows-1250, or an empty string if no page appears within about five seconds (20 polls of
    ''' 250 ms).
    ''' </summary>
    Private Shared Function Hledat(okno As String, slovo As String) As String
        Dim vysledky As String = Path.Combine(Slozka, "Help", "hledani", "obsah.htm")
        ' Deleted first so that a page left by an earlier search can't be taken for this search's
        ' result.
        File.Delete(vysledky)
        Dim sirka As Integer = CInt(Xdotool("getwindowgeometry --shell " & okno).Split(CChar(vbLf)).First(Function(r) r.StartsWith("WIDTH=")).Substring(6))
        ' The click lands 180 pixels left of the window's right edge and 22 pixels down; for
        ' example, a window 900 pixels wide is clicked at x=720.
        Xdotool("windowactivate --sync " & okno & " mousemove --window " & okno & " " & (sirka - 180) & " 22 click 1 type --delay 50 " & slovo)
        Xdotool("key Return")
        For i As Integer = 1 To 20
            Threading.Thread.Sleep(250)
            If File.Exists(vysledky) Then Exit For
        Next
        Return If(File.Exists(vysledky), File.ReadAllText(vysledky, Text.Encoding.GetEncoding("windows-1250")), "")
    End Function

    <Fact>
    Public Sub HledaniZapiseStrankuVysledku()
        Using proces As Process = Spustit("Help/Password.NET Help.exe")
            Try
                Dim okno As String = CekejNaOkno("k programu Password.NET")
                Dim stranka As String = Hledat(okno, "ctrl")
                Assert.Contains("nalezenihesla.htm"" target=""_top"">Nalezení hesla</a>", stranka)
                Assert.DoesNotContain("soubory.htm", stranka)
                Assert.Contains("Nebylo nic nalezeno.", Hledat(okno, "qqq"))
            Finally
                proces.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub NapovedaZHlavnihoOkna()
        ' Started from a copy whose config turns off the notice, the tip of the day and the update
        ' check, so the main window's title can be waited for directly.
        Using proces As Process = Spustit("Password.NET.exe", slozkaProgramu:=KopieProgramu())
            Try
                Dim okno As String = CekejNaOkno("Password.NET - Neregistrovan")
                Xdotool("windowactivate --sync " & okno & " key F1")
                Assert.NotEqual("", CekejNaOkno("k programu Password.NET"))
            Finally
                proces.Kill()
                ' Help runs as its own process, so it is ended by name with pkill.
                Ukoncit("Password.NET Help.exe")
            End Try
        End Using
    End Sub

End Class
