Imports Password.NET

''' <summary>Jobs 2 and 3: new, open, save, save as, backup, change password, lock, properties.</summary>
Public Class Soubory

    ''' <summary>
    ''' The password for every file these tests save; unlike the lowercase-only one in
    ''' SlabeHesloAStornoVUkladani, the save dialog accepts it.
    ''' </summary>
    Private Const Heslo As String = "Pes-Ruze7"

    ''' <summary>
    ''' Creates a new empty folder with a random name under the temp path, so each test's files and
    ''' backups stay apart.
    ''' </summary>
    Friend Shared Function NovaSlozka() As String
        Dim slozka As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(slozka)
        Return slozka
    End Function

    ''' <summary>
    ''' Save as through the menu: the file dialog gets the path, then the save dialog gets the
    ''' password twice and checks rdbZakladni or, with nejvyssiKlic, rdbNejvyssi.
    ''' </summary>
    Friend Shared Sub UlozitJako(f As frmHesla, cesta As String, Optional nejvyssiKlic As Boolean = False)
        ' Both answers are queued before the click because the two dialogs open one after the
        ' other, each modal, and PerformClick returns only after the whole save.
        OdpovezSouboru(cesta)
        Odpovez(Of dlgUkladani)(Sub(d)
                                    d.PasswordControl.txtPassword1.Text = Heslo
                                    d.PasswordControl.txtPassword2.Text = Heslo
                                    d.rdbZakladni.Checked = Not nejvyssiKlic
                                    d.rdbNejvyssi.Checked = nejvyssiKlic
                                    d.OK_Button.PerformClick()
                                End Sub)
        f.tsmUlozitJako.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the file through the menu; a password prompt is answered only when heslo is given,
    ''' otherwise no prompt is expected.
    ''' </summary>
    Private Shared Sub Otevrit(f As frmHesla, cesta As String, Optional heslo As String = Nothing)
        OdpovezSouboru(cesta)
        If heslo IsNot Nothing Then OdpovezHeslem(heslo)
        f.tsmOtevrit.PerformClick()
    End Sub

    <Fact>
    Public Sub UlozitJakoCrpfSeZalohouANoveOtevreni()
        Spust(Sub()
                  Dim slozka As String = NovaSlozka()
                  Dim soubor As String = Path.Combine(slozka, "hesla.crpf")
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"), Zaznam("Web/Banka", "Účet"))
                  UlozitJako(f, soubor)
                  Assert.True(Ulozeno)
                  Assert.True(File.Exists(soubor))
                  ' The save also writes a backup next to the file, whose name has the Záloha -
                  ' prefix.
                  Assert.True(File.Exists(Path.Combine(slozka, "Záloha - hesla.crpf")))
                  ' The window title begins with the file's name without its extension.
                  Assert.StartsWith("hesla - ", f.Text)
                  Assert.True(Cekej(Function() f.tsmVlastnosti.Enabled))
                  f.tsmVlastnosti.PerformClick()

                  ' After a successful save Ulozeno is True, so Novy clears the records without
                  ' asking.
                  f.tsmNovy.PerformClick()
                  Assert.Equal(0, cColHesla.Count)
                  ' The decryption may first report its own error.
                  OdpovezZprave("", DialogResult.OK)
                  OdpovezZprave("Chyba při načítání obsahu souboru.", DialogResult.OK)
                  Otevrit(f, soubor, "Spatne-Heslo1")
                  Assert.Equal(0, cColHesla.Count)
                  Assert.Equal("", pStrHeslaFileName)

                  Otevrit(f, soubor, Heslo)
                  Assert.Equal(2, cColHesla.Count)
                  ' cColHesla is indexed from 1: with two records, item 2 is the second one saved,
                  ' Účet.
                  Assert.Equal("Účet", cColHesla(2).Popis)
                  Assert.Equal("Načteno", f.lblStav.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub NejvyssiKlicSJednimZaznamemAZalohaSCislem()
        Spust(Sub()
                  Dim slozka As String = NovaSlozka()
                  Dim soubor As String = Path.Combine(slozka, "hesla.crpf")
                  ' The first backup is kept: the next one is numbered.
                  File.WriteAllText(Path.Combine(slozka, "Záloha - hesla.crpf"), "")
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"))
                  UlozitJako(f, soubor, True)
                  Assert.True(Ulozeno)
                  ' The existing empty backup is left untouched.
                  Assert.Equal(0, New FileInfo(Path.Combine(slozka, "Záloha - hesla.crpf")).Length)
                  ' The new backup takes the number 2 in parentheses before the dash.
                  Assert.True(File.Exists(Path.Combine(slozka, "Záloha (2) - hesla.crpf")))

                  f.tsmNovy.PerformClick()
                  ' A file that can't be read shows two errors: they are answered, and the test fails.
                  OdpovezZprave("", DialogResult.OK)
                  OdpovezZprave("", DialogResult.OK)
                  Otevrit(f, soubor, Heslo)
                  ' The one record comes back from the file that was saved with rdbNejvyssi.
                  Assert.Equal({"Pošta"}, cColHesla.Cast(Of clsHesla)().Select(Function(z) z.Popis).ToArray())
              End Sub)
    End Sub

    <Fact>
    Public Sub SlabeHesloAStornoVUkladani()
        Spust(Sub()
                  Dim soubor As String = Path.Combine(NovaSlozka(), "hesla.crpf")
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"))
                  ' slabe: the weak-password box appeared; zustalo: the save dialog was still open
                  ' after OK.
                  Dim slabe As Boolean, zustalo As Boolean
                  OdpovezSouboru(soubor)
                  Odpovez(Of dlgUkladani)(Sub(d)
                                              d.PasswordControl.txtPassword1.Text = "jenmalapismena"
                                              d.PasswordControl.txtPassword2.Text = "jenmalapismena"
                                              ' Queued inside the answer and before OK, because OK
                                              ' raises the weak-password box modally.
                                              Odpovez(Of Form)(Sub(m)
                                                                   slabe = True
                                                                   m.DialogResult = DialogResult.OK
                                                               End Sub, Function(m) m.GetType().Name = "MessageBoxForm" AndAlso TextZpravy(m).StartsWith("Nízká bezpečnost hesla."))
                                              d.OK_Button.PerformClick()
                                              zustalo = d.Visible
                                              ' Cancelling the save dialog makes the save fail;
                                              ' the error box is answered below, and its text is
                                              ' left in the status bar.
                                              d.Cancel_Button.PerformClick()
                                          End Sub)
                  OdpovezZprave("Chyba v ukládání souboru.", DialogResult.OK)
                  f.tsmUlozitJako.PerformClick()
                  Assert.True(slabe)
                  Assert.True(zustalo)
                  Assert.False(File.Exists(soubor))
                  Assert.False(Ulozeno)
                  Assert.Equal("Chyba v ukládání souboru.", f.lblStav.Text)

                  ' An existing file chosen as the target, then cancelled, stays as it was: by Save and by Save as.
                  Dim jiny As String = Path.Combine(Path.GetDirectoryName(soubor), "jiny.crpf")
                  File.WriteAllText(jiny, "data")
                  For Each polozka As ToolStripMenuItem In {f.tsmUlozit, f.tsmUlozitJako}
                      ' In each round the file dialog picks jiny.crpf, the overwrite question
                      ' naming it gets Yes, the save dialog is cancelled and the resulting error
                      ' is dismissed.
                      OdpovezSouboru(jiny)
                      OdpovezZprave("jiny.crpf", DialogResult.Yes)
                      Odpovez(Of dlgUkladani)(Sub(d) d.Cancel_Button.PerformClick())
                      OdpovezZprave("Chyba v ukládání souboru.", DialogResult.OK)
                      polozka.PerformClick()
                      ' Even after the overwrite was confirmed, the cancelled save must leave the
                      ' file's content unchanged.
                      Assert.Equal("data", File.ReadAllText(jiny))
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub XmlBezHeslaAPretazeniSouboruSUpozornenimNaPlatnost()
        Spust(Sub()
                  Dim soubor As String = Path.Combine(NovaSlozka(), "hesla.xml")
                  ' The second record expired yesterday: its platnostDo is yesterday's date in
                  ' binary form.
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"), Zaznam("Web", "Prošlé", platnostDo:=Date.Now.Date.AddDays(-1).ToBinary()))
                  OdpovezSouboru(soubor)
                  ' An .xml target asks for no password, so only the file dialog is answered.
                  f.tsmUlozitJako.PerformClick()
                  Assert.True(Ulozeno)
                  ' Read as windows-1250 so that the Czech letters in the saved text compare
                  ' equal.
                  Assert.Contains("<popis>Prošlé</popis>", File.ReadAllText(soubor, Text.Encoding.GetEncoding("windows-1250")))

                  Dim dotaz As Boolean
                  Odpovez(Of Form)(Sub(m)
                                       dotaz = True
                                       m.DialogResult = DialogResult.No
                                   End Sub, Function(m) m.GetType().Name = "MessageBoxForm" AndAlso TextZpravy(m).Contains("Chcete změny uložit?"))
                  ' Marked unsaved so that Novy asks whether to save; the answer No discards the
                  ' records.
                  Ulozeno = False
                  f.tsbNovy.PerformClick()
                  Assert.True(dotaz)
                  Assert.Equal(0, cColHesla.Count)

                  Dim upozorneni As Boolean
                  Odpovez(Of Form)(Sub(m)
                                       upozorneni = True
                                       m.DialogResult = DialogResult.No
                                   End Sub, Function(m) m.GetType().Name = "MessageBoxForm" AndAlso TextZpravy(m).StartsWith("Je nutné změnit heslo u 1 zaznamu."))
                  ' A FileDrop data object holding the XML path, built by hand because no real
                  ' drag takes place.
                  Dim pretazeni As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {soubor}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                  ' The form's private drop handler is called through reflection, with grbHodnoty
                  ' as the sender.
                  GetType(frmHesla).GetMethod("grbHodnoty_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {f.grbHodnoty, pretazeni})
                  Assert.Equal(2, cColHesla.Count)
                  ' Loading the file with the expired record shows the warning that counts one
                  ' record.
                  Assert.True(upozorneni)
              End Sub)
    End Sub

    <Fact>
    Public Sub ZmenaHeslaOdmitneSpatneStareASlabeNove()
        Spust(Sub()
                  Dim soubor As String = Path.Combine(NovaSlozka(), "hesla.crpf")
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"))
                  UlozitJako(f, soubor)
                  Assert.True(Cekej(Function() f.tsmZmenitHeslo.Enabled))
                  Dim zpravy As New List(Of String)
                  ' All three attempts run inside one dialog answer: the first two are refused and
                  ' leave the dialog open, and the third is accepted.
                  Odpovez(Of dlgZmenitHeslo)(Sub(d)
                                                 For Each pokus As String() In {New String() {"Spatne-Heslo1", "Novy-Klic8"}, New String() {Heslo, "slabe"}, New String() {Heslo, "Novy-Klic8"}}
                                                     d.PasswordCheckControl.SelPassword = pokus(0)
                                                     d.PasswordControl.txtPassword1.Text = pokus(1)
                                                     d.PasswordControl.txtPassword2.Text = pokus(1)
                                                     ' A fresh message-box answer is queued before each
                                                     ' OK, to collect the first line of whatever that
                                                     ' attempt shows.
                                                     Odpovez(Of Form)(Sub(m)
                                                                          zpravy.Add(TextZpravy(m).Split(CChar(vbCr))(0))
                                                                          m.DialogResult = DialogResult.OK
                                                                      End Sub, Function(m) m.GetType().Name = "MessageBoxForm")
                                                     d.OK_Button.PerformClick()
                                                 Next
                                             End Sub)
                  f.tsmZmenitHeslo.PerformClick()
                  ' Only the first two messages are checked; the accepted change may show a
                  ' message of its own.
                  Assert.Equal({"Špatně zadané staré heslo.", "Nízká bezpečnost nového hesla."}, zpravy.Take(2).ToArray())
                  Assert.True(Ulozeno)

                  f.tsmNovy.PerformClick()
                  ' Reopening with the new password shows that the file was rewritten with it.
                  Otevrit(f, soubor, "Novy-Klic8")
                  Assert.Equal(1, cColHesla.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub ZamknutiZalohujeZmenyASpatneHesloZavreSoubor()
        Spust(Sub()
                  Dim slozka As String = NovaSlozka()
                  Dim soubor As String = Path.Combine(slozka, "hesla.crpf")
                  Dim zaloha As String = Path.Combine(slozka, "Záloha - hesla.crpf")
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"))
                  UlozitJako(f, soubor)
                  ' The countdown in the status bar writes the backup of unsaved changes.
                  File.Delete(zaloha)
                  ' Clearing UlozenoZaloha and setting the countdown to 2 makes the backup appear
                  ' within the ten seconds that Cekej waits.
                  UlozenoZaloha = False
                  UlozenoZalohaCas = 2
                  Assert.True(Cekej(Function() File.Exists(zaloha)))
                  Assert.True(UlozenoZaloha)
                  File.Delete(zaloha)
                  ' An added record left unsaved: the lock must back it up before it shows the
                  ' prompt.
                  cColHesla.Add(Zaznam("Web", "Nový"))
                  Ulozeno = False
                  UlozenoZaloha = False
                  Assert.True(Cekej(Function() f.tsmZamknout.Enabled))
                  ' A login chosen before the lock: Ctrl+V while the prompt is up gives no password.
                  Zaznamy.Vybrat(f, "Web", "Pošta")
                  Dim schranka As String = Nothing
                  Odpovez(Of dlgZadejHeslo)(Sub(d)
                                                ' The clipboard is read right after the keystroke,
                                                ' while the prompt still has the focus.
                                                Zaznamy.Klavesy("v")
                                                schranka = Clipboard.GetText()
                                                d.PasswordCheckControl.SelPassword = Heslo
                                                d.OK_Button.PerformClick()
                                            End Sub)
                  f.tsmZamknout.PerformClick()
                  Assert.Equal("jan", schranka)
                  Assert.True(File.Exists(zaloha))
                  ' After unlocking with the right password, both records are still there,
                  ' including the unsaved one.
                  Assert.Equal(2, cColHesla.Count)

                  ' By itself after LockSec seconds without activity.
                  Dim zamceno As Boolean
                  Odpovez(Of dlgZadejHeslo)(Sub(d)
                                                zamceno = True
                                                d.PasswordCheckControl.SelPassword = Heslo
                                                d.OK_Button.PerformClick()
                                            End Sub)
                  ' A limit of 0 makes the idle lock fire at its next check; Cekej pumps messages
                  ' so that the check and the prompt's answer can run.
                  BezpecnostniLimit = 0
                  Assert.True(Cekej(Function() zamceno AndAlso Not Zamknuto))
                  Assert.Equal(2, cColHesla.Count)

                  ' A wrong password at the lock prompt shows an error and closes the file,
                  ' leaving no records and no file name.
                  OdpovezHeslem("Spatne-Heslo1")
                  OdpovezZprave("Špatně zadané heslo.", DialogResult.OK)
                  f.tsbZamknout.PerformClick()
                  Assert.Equal(0, cColHesla.Count)
                  Assert.Equal("", pStrHeslaFileName)
              End Sub)
    End Sub

    <Fact>
    Public Sub SouborZPrikazoveRadkySeOtevrePriStartu()
        ' The file is written on the form thread first, then opened by a separate run of the
        ' program.
        Dim soubor As String = Path.Combine(NovaSlozka(), "hesla.crpf")
        ' Saved with one record that expired yesterday, so the started program warns once the file
        ' is loaded.
        Spust(Sub() UlozitJako(HlavniSeZaznamy(Zaznam("Web", "Prošlé", platnostDo:=Date.Now.Date.AddDays(-1).ToBinary())), soubor))
        Using proces As Process = Spustit("Password.NET.exe", """" & soubor & """")
            Try
                ' The splash screen is titled "Password.NET" too: the prompt is looked for once the main
                ' window is there and has taken the focus.
                Assert.NotEqual("", CekejNaOkno("^Password.NET - Neregistrovan"))
                Threading.Thread.Sleep(2000)
                ' The ^ and $ anchors match the prompt's exact title and not the main window,
                ' whose title starts the same way.
                Dim dialog As String = CekejNaOkno("^Password.NET$")
                Assert.NotEqual("", dialog)
                ' The password is typed into the prompt as keystrokes, then Return confirms it.
                Xdotool("windowactivate --sync " & dialog & " type --delay 50 " & Heslo)
                Xdotool("key Return")
                ' Loaded: the prompt about the record whose password expired comes next.
                Dim upozorneni As String = ""
                ' Up to 40 polls of 250 ms, about ten seconds, until a window with the exact title
                ' shows up under an id other than the prompt's.
                For i As Integer = 1 To 40
                    upozorneni = Xdotool("search --name ""^Password.NET$""")
                    If upozorneni <> "" AndAlso upozorneni <> dialog Then Exit For
                    Threading.Thread.Sleep(250)
                Next
                Assert.NotEqual(dialog, upozorneni)
                Assert.NotEqual("", upozorneni)
                ' Answered, the main window keeps the open file's name in its title.
                Xdotool("key Return")
                Threading.Thread.Sleep(2000)
                Assert.NotEqual("", Xdotool("search --name ""^hesla - Password.NET - Neregistrovan"""))
            Finally
                ' Killed in Finally so that a failed assert doesn't leave the program running.
                proces.Kill()
            End Try
        End Using
    End Sub

End Class
