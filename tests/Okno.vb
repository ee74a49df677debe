Imports Microsoft.Win32
Imports Password.NET

''' <summary>Jobs 10 and 11: settings, tray, closing and exit of the main window.</summary>
Public Class Okno

    ''' <summary>
    ''' Reports whether the window really closed: a form kept open by its closing logic (to the
    ''' tray, or after a cancelled or failed save) is not disposed.
    ''' </summary>
    Private Shared Function ZavritHlavni(f As frmHesla) As Boolean
        f.Close()
        Return f.IsDisposed
    End Function

    <Fact>
    Public Sub KonecUlozíNastaveniAVymazeSchranku()
        Spust(Sub()
                  Dim f As frmHesla = Okna.Hlavni()
                  ' The test run's own config file is where the settings are saved; its text is
                  ' kept so it can be put back and later tests start from the same settings.
                  Dim soubor As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
                  Dim puvodni As String = File.ReadAllText(soubor)
                  ' With nothing unsaved, Konec asks no question; CloseToTray is on so the test
                  ' shows that Konec still ends the window.
                  Ulozeno = True
                  Settings.CloseToTray = 1
                  Settings.ShowPassword = 1
                  Settings.ClearClipboardOnExit = 1
                  Clipboard.SetText("heslo")
                  f.tsmKonec.PerformClick()
                  ' Reset because the window is now disposed: the next Okna.Hlavni gets a new form
                  ' from My.Forms and waits for this flag to be set again by its settings read.
                  NacteniNastaveni = False
                  ' Set back before any assertion can fail, so later tests don't close to the
                  ' tray.
                  Settings.CloseToTray = 0
                  Assert.True(f.IsDisposed)
                  Dim config As String = File.ReadAllText(soubor)
                  File.WriteAllText(soubor, puvodni)
                  Assert.Contains("key=""ShowPassword"" value=""1""", config)
                  ' ScreenPos is read after the exit, so the saved value must equal the one still
                  ' in memory.
                  Assert.Contains("key=""ScreenPos"" value=""" & Settings.ScreenPos & """", config)
                  Assert.False(Clipboard.ContainsText())
              End Sub)
    End Sub

    <Fact>
    Public Sub ZavreniDoTrayAZobrazeniZTray()
        Spust(Sub()
                  Dim f As frmHesla = Okna.Hlavni()
                  Ulozeno = True
                  Settings.CloseToTray = 1
                  Dim zavreno As Boolean = ZavritHlavni(f)
                  ' Reset straight after Close so a failed assert can't leave closing to the tray
                  ' switched on.
                  Settings.CloseToTray = 0
                  Assert.False(zavreno)
                  Assert.False(f.Visible)
                  f.tsmNotifyIconZobrazitOknoProgramu.PerformClick()
                  Assert.True(f.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub ZmenyPriZavreniStornoANeuspesneUlozeniNechajiProgramOtevreny()
        Spust(Sub()
                  Dim f As frmHesla = Okna.Hlavni()
                  Dim slozka As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                  Directory.CreateDirectory(Path.Combine(slozka, "hesla.crpf"))
                  ' One unsaved record, a file name and a password, so that closing asks whether
                  ' to save.
                  cColHesla.Add(New clsHesla("Web", 1, "http://a.example", "Pošta", "jan", "Heslo-123", "", "", 0))
                  pStrHeslaFileName = Path.Combine(slozka, "hesla.crpf")
                  Module1.Password = "Heslo-123"
                  Ulozeno = False
                  OdpovezZprave("Chcete změny uložit?", DialogResult.Cancel)
                  Assert.False(ZavritHlavni(f))
                  ' Yes saves through mode 5; the file's name is a folder, so the save fails.
                  OdpovezZprave("Chcete změny uložit?", DialogResult.Yes)
                  ' Queued together with the Yes answer: the failed save shows this error, and
                  ' afterwards the window must stay open with Ulozeno still False.
                  OdpovezZprave("Chyba v ukládání souboru.", DialogResult.OK)
                  Assert.False(ZavritHlavni(f))
                  Assert.True(f.Visible)
                  Assert.False(Ulozeno)
                  ' Leaves the shared main window with an empty, saved collection for the tests
                  ' that follow.
                  cColHesla.Clear()
                  pStrHeslaFileName = ""
                  Ulozeno = True
              End Sub)
    End Sub

    <Fact>
    Public Sub NastaveniPrijmeSpravneAOdmitneChybne()
        Spust(Sub()
                  Okna.Hlavni()
                  ' Not a number, and more than the lock time (Int16) holds.
                  For Each chybne As String In {"abc", "40000"}
                      ' zustalo records whether the dialog was still visible after OK, meaning OK
                      ' refused the value.
                      Dim zustalo As Boolean = False, zprava As Boolean = False
                      Odpovez(Of dlgNastaveni)(Sub(d)
                                                   d.txtLockSec.Text = chybne
                                                   ' Queued inside the dialog's answer and before OK,
                                                   ' since OK shows the error box modally and returns
                                                   ' only after it is answered.
                                                   Odpovez(Of Form)(Sub(m)
                                                                        zprava = True
                                                                        m.DialogResult = DialogResult.OK
                                                                    End Sub, Function(m) m.GetType().Name = "MessageBoxForm" AndAlso TextZpravy(m).StartsWith("Neopravili"))
                                                   d.OK_Button.PerformClick()
                                                   zustalo = d.Visible
                                                   d.Cancel_Button.PerformClick()
                                               End Sub)
                      Using d As New dlgNastaveni
                          d.ShowDialog()
                      End Using
                      Assert.True(zprava)
                      Assert.True(zustalo)
                      ' After each refused value, the lock time keeps the 300 that was read at
                      ' start-up.
                      Assert.Equal(CShort(300), Settings.LockSec)
                  Next

                  ' A valid value through OK changes both the setting and the live limit, and
                  ' writes the program's path to the current user's Run key.
                  NastavitSpusteni(True, "120")
                  Assert.Equal(CShort(120), Settings.LockSec)
                  Assert.Equal(CShort(120), BezpecnostniLimit)
                  Dim run As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                  Assert.EndsWith("Password.NET.exe""", CStr(run.GetValue("Password.NET")))
                  ' Turning the option off removes the Run value again; 300 restores the start-up
                  ' lock time.
                  NastavitSpusteni(False, "300")
                  Assert.Null(Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run").GetValue("Password.NET"))

                  ' Asociovat writes the .crpf association (into Mono's own registry).
                  Odpovez(Of dlgNastaveni)(Sub(d)
                                               d.TabControl1.SelectedTab = d.TabPage2
                                               d.btnAsociovat.PerformClick()
                                               d.Cancel_Button.PerformClick()
                                           End Sub)
                  Using d As New dlgNastaveni
                      d.ShowDialog()
                  End Using
                  ' The default value of the open command ends with the quoted program path
                  ' followed by a %1 placeholder for the file.
                  Assert.EndsWith("Password.NET.exe"" ""%1""", CStr(Registry.ClassesRoot.OpenSubKey(".crpf\shell\open\command").GetValue("")))
              End Sub)
    End Sub

    ''' <summary>Settings dialog: run at start on or off and the lock time, then OK.</summary>
    Friend Shared Sub NastavitSpusteni(spoustet As Boolean, lockSec As String)
        ' The answer is queued before ShowDialog because ShowDialog blocks until the dialog
        ' closes; the timer ticks inside the dialog's modal loop.
        Odpovez(Of dlgNastaveni)(Sub(d)
                                     d.chkRunAfterStart.Checked = spoustet
                                     d.txtLockSec.Text = lockSec
                                     d.OK_Button.PerformClick()
                                 End Sub)
        Using d As New dlgNastaveni
            ' OK must be accepted here; a refused value would leave the dialog open and ShowDialog
            ' would not return.
            Assert.Equal(DialogResult.OK, d.ShowDialog())
        End Using
    End Sub

End Class
