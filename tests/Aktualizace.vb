Imports Password.NET

''' <summary>Jobs 13 and 14: donation dialog, licence data and update.</summary>
Public Class Aktualizace

    ''' <summary>
    ''' These tests drive the program's update and donation features from outside. Aktualizovat
    ''' starts a copy of the program under mono, with a local Python update server on a free
    ''' loopback port that the program reaches through http_proxy. It presses ctrl+a in the main
    ''' window, and Zpravy then answers and counts each message box. Other tests call private
    ''' members of dlgAktualizace through reflection with the Skryte flags, or run a fake browser to
    ''' capture the donation mail. The tests that use the Updates folder under
    ''' Application.StartupPath create it and remove it again.
    ''' </summary>
    Private Shared ReadOnly Skryte As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>Answers each message box of the program with Enter (Yes, OK) until none comes.</summary>
    Private Shared Function Zpravy() As Integer
        ' The count returned is the number of boxes answered, which the update tests compare with
        ' expected values such as 2 or 1.
        Dim pocet As Integer = 0
        Do
            Dim zprava As String = ""
            ' Each search polls 40 times at 250 ms, so about ten seconds with no box ends the
            ' loop.
            For i As Integer = 1 To 40
                zprava = Xdotool("search --name ""^Password.NET$""")
                If zprava <> "" Then Exit For
                Threading.Thread.Sleep(250)
            Next
            If zprava = "" Then Return pocet
            ' The search may return several window ids separated by line feeds. Only the first is
            ' activated, and Return presses its default button.
            Xdotool("windowactivate --sync " & zprava.Split(CChar(vbLf))(0) & " key Return")
            pocet += 1
            Threading.Thread.Sleep(1000)
        Loop
    End Function

    ''' <summary>Nástroje > Aktualizovat in a copy of the program, against the update server stand-in.</summary>
    Private Shared Function Aktualizovat(kopie As String, verze As String(), Optional bezSite As Boolean = False) As Integer
        ' Each version gets its own folder holding one file "soubor<version>.txt" with the text
        ' "verze <version>". The tests later read these files from the program copy.
        Dim aktualizace As String = Soubory.NovaSlozka()
        For Each v As String In verze
            Directory.CreateDirectory(Path.Combine(aktualizace, v))
            File.WriteAllText(Path.Combine(aktualizace, v, "soubor" & v & ".txt"), "verze " & v)
        Next
        ' Port 0 lets the system pick a free port. The listener is stopped at once so the Python
        ' server can bind that port.
        Dim naslouchani As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        naslouchani.Start()
        Dim port As Integer = CType(naslouchani.LocalEndpoint, Net.IPEndPoint).Port
        naslouchani.Stop()
        Dim server As Process = Process.Start(New ProcessStartInfo("python3", """" & Path.Combine(Slozka, "..", "stubs", "update_server.py") & """ " & port & " """ & aktualizace & """") With {.UseShellExecute = False})
        ' Without the network: a namespace of its own with loopback alone.
        Dim info As New ProcessStartInfo(If(bezSite, "unshare", "mono"), If(bezSite, "-n sh -c ""ip link set lo up; exec mono Password.NET.exe""", "Password.NET.exe")) With {.UseShellExecute = False, .WorkingDirectory = kopie}
        ' MONO_IOMAP=all makes mono accept Windows-style paths, such as backslashes and different
        ' letter case.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & port
        Dim program As Process = Process.Start(info)
        Try
            ' The title awaited is that of the unregistered main window. Ctrl+a is sent only after
            ' that window exists.
            Dim okno As String = CekejNaOkno("Password.NET - Neregistrovan")
            Xdotool("windowactivate --sync " & okno & " key ctrl+a")
            Return Zpravy()
        Finally
            ' Finally kills both processes even when waiting for the window throws.
            program.Kill()
            server.Kill()
        End Try
    End Function

    <Fact>
    Public Sub AktualizaceStahneRetezDvouVerzi()
        Dim kopie As String = KopieProgramu()
        ' For the two versions, two boxes are answered, and each version's file ends up in the
        ' program copy with its own text.
        Assert.Equal(2, Aktualizovat(kopie, {"1.0.0.1", "1.0.0.2"}))
        Assert.Equal("verze 1.0.0.1", File.ReadAllText(Path.Combine(kopie, "soubor1.0.0.1.txt")))
        Assert.Equal("verze 1.0.0.2", File.ReadAllText(Path.Combine(kopie, "soubor1.0.0.2.txt")))
    End Sub

    <Fact>
    Public Sub ZadnaNovaVerzeABezSite()
        Dim kopie As String = KopieProgramu()
        Assert.Equal(2, Aktualizovat(kopie, {}))
        Assert.Contains("AktualniVerze=1.0.0.0", File.ReadAllText(Path.Combine(kopie, "Updates", "Password.NET Update.ini")))
        Assert.Empty(Directory.GetFiles(kopie, "soubor*"))

        ' Without a network interface other than loopback the dialog only says so.
        kopie = KopieProgramu()
        ' When only loopback is up, a single box appears and no Updates folder is created.
        Assert.Equal(1, Aktualizovat(kopie, {"1.0.0.1"}, bezSite:=True))
        Assert.False(Directory.Exists(Path.Combine(kopie, "Updates")))
    End Sub

    <Fact>
    Public Sub NazevSouboruMimoSlozkuProgramuJeOdmitnut()
        Spust(Sub()
                  Using d As New dlgAktualizace
                      ' Reflection wraps anything the invoked method throws in
                      ' TargetInvocationException. So the IOException for a name that climbs out
                      ' of the folder is checked as the inner exception.
                      Dim cesta As MethodInfo = GetType(dlgAktualizace).GetMethod("CestaVeSlozce", Skryte)
                      Dim slozka As String = Soubory.NovaSlozka()
                      Assert.Equal(Path.Combine(slozka, "novy.txt"), cesta.Invoke(d, New Object() {slozka, "novy.txt"}))
                      Dim chyba As TargetInvocationException = Assert.Throws(Of TargetInvocationException)(Function() cesta.Invoke(d, New Object() {slozka, "..\mimo.txt"}))
                      Assert.IsType(Of IOException)(chyba.InnerException)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub NestazenySouborSeNepocitaAChybejiciDalsiVerzeKonci()
        ' The INI as the update server left it: one file on a server that refuses, no DalsiVerze.
        Dim slozka As String = Path.Combine(Application.StartupPath, "Updates")
        ' nova records whether the folder already existed, so Finally deletes it only when this
        ' test created it.
        Dim nova As Boolean = Not Directory.Exists(slozka)
        Directory.CreateDirectory(slozka)
        ' Server1 points at port 1 on loopback, where the download is expected to fail.
        ' DownloadFile must then return False and leave pocet at 0.
        File.WriteAllText(Path.Combine(slozka, "Password.NET Update.ini"), String.Join(vbCrLf, "[Password.NET]", "AktualniVerze=1.0.0.1", "Server1=http://127.0.0.1:1/", "[1.0.0.0]", "PocetSouboru=1", "File1O=a.txt", "File1K=a.txt"))
        Dim pocet As Short = 0
        Dim stazeno As Boolean = True
        Try
            Spust(Sub()
                      Using d As New dlgAktualizace
                          OdpovezZprave("", DialogResult.OK)
                          stazeno = d.DownloadFile("1.0.0.0", pocet)
                      End Using
                  End Sub)
        Finally
            If nova Then Directory.Delete(slozka, True)
        End Try
        Assert.False(stazeno)
        Assert.Equal(0S, pocet)
    End Sub

    <Fact>
    Public Sub BezpecnaAdresaZustaneBezpecna()
        ' The server sees the start of a TLS handshake (&H16), not a plain "GET".
        Dim naslouchani As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        naslouchani.Start()
        Dim prvni As Integer = -1
        ' The server task reads only the first byte the client sends. prvni stays -1 if no
        ' connection arrives.
        Dim server As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                          Using klient As Net.Sockets.TcpClient = naslouchani.AcceptTcpClient()
                                                                              prvni = klient.GetStream().ReadByte()
                                                                          End Using
                                                                      End Sub)
        Spust(Sub()
                  OdpovezZprave("", DialogResult.OK)
                  DownloadFileWeb("https://127.0.0.1:" & CType(naslouchani.LocalEndpoint, Net.IPEndPoint).Port & "/Updates/updates.php", False)
              End Sub)
        ' Waiting at most 10000 ms keeps the test from hanging when the client never connects.
        server.Wait(10000)
        naslouchani.Stop()
        Assert.Equal(&H16, prvni)
    End Sub

    <Fact>
    Public Sub DarovaniNeregistrovanaKopieAZaslaniSifrovanychUdaju()
        Dim posta As String = Path.Combine(Soubory.NovaSlozka(), "posta.txt")
        Dim prohlizec As String = Path.Combine(Path.GetDirectoryName(posta), "prohlizec")
        ' The script appends its first argument to posta. With BROWSER pointing to it, the mailto
        ' link the program opens is recorded in that file.
        File.WriteAllText(prohlizec, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & posta & """" & vbLf)
        Process.Start("chmod", "+x """ & prohlizec & """").WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", prohlizec)
        Spust(Sub()
                  Dim f As frmHesla = Okna.Hlavni()
                  Dim registrace As String = Nothing, sifra As String = Nothing
                  ' Both handlers are registered before the clicks that open their dialogs. The
                  ' dlgSendLicenceData handler is nested so it is in place before
                  ' btnSendLicenceData is clicked.
                  Odpovez(Of dlgDarovani)(Sub(d)
                                              registrace = d.lblUsername.Text
                                              Odpovez(Of dlgSendLicenceData)(Sub(u)
                                                                                 u.txtPrijmeniJmeno.Text = "Jan Novák"
                                                                                 u.txtEmail.Text = "jan@example.com"
                                                                                 u.txtCastka.Text = "100"
                                                                                 u.btnOdeslat.PerformClick()
                                                                                 sifra = u.txtVystup.Text
                                                                                 u.OK_Button.PerformClick()
                                                                             End Sub)
                                              d.btnSendLicenceData.PerformClick()
                                              d.Cancel_Button.PerformClick()
                                          End Sub)
                  f.tsmDarovani.PerformClick()
                  Assert.Equal("Neregistrovaná kopie.", registrace)
                  ' Blocks of 32 bytes, each RSA-encrypted with the 1024-bit public key: 172 Base64 characters.
                  Assert.True(sifra.Length >= 172 * 4 AndAlso sifra.Length Mod 172 = 0)
                  ' A 1024-bit key gives 128-byte blocks. Base64 turns 128 bytes into ceil(128 /
                  ' 3) * 4 = 43 * 4 = 172 characters, which is why the first 172 characters decode
                  ' to 128 bytes.
                  Assert.Equal(128, Convert.FromBase64String(sifra.Substring(0, 172)).Length)
                  ' The file appears only once the browser script has run, so its existence is
                  ' awaited before its contents are read.
                  Assert.True(Cekej(Function() File.Exists(posta)))
                  Assert.StartsWith("mailto:Password.NET@support.example?subject=SendLicence Password.NET&body=", File.ReadAllText(posta))
              End Sub)
    End Sub

End Class
