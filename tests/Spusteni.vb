''' <summary>Each program comes up to its window from its own start code.</summary>
Public Class Spusteni

    ''' <summary>
    ''' Starts the program, waits for a window with the given title and returns what CekejNaOkno
    ''' returns; the tests treat an empty string as no window found.
    ''' </summary>
    Private Shared Function Okno(program As String, titulek As String) As String
        Using proces As Process = Spustit(program)
            Try
                Return CekejNaOkno(titulek)
            Finally
                ' Runs even when the wait throws, so a program still running is killed and does
                ' not outlive the test.
                If Not proces.HasExited Then proces.Kill()
            End Try
        End Using
    End Function

    <Fact>
    Public Sub HlavniOknoPoUvodniObrazovce()
        Assert.NotEqual("", Okno("Password.NET.exe", "Password.NET - Neregistrovan"))
    End Sub

    <Fact>
    Public Sub OknoNapovedy()
        Assert.NotEqual("", Okno("Help/Password.NET Help.exe", "k programu Password.NET"))
    End Sub

    <Fact>
    Public Sub OknoOdinstalace()
        Assert.NotEqual("", Okno("Password.NET Uninstall.exe", "Odinstalace Password.NET"))
    End Sub

End Class
