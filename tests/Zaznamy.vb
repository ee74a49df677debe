Imports Password.NET

''' <summary>Jobs 4 to 8: records, categories, views, find, floating window and clipboard.</summary>
Public Class Zaznamy

    ''' <summary>
    ''' Flags for private instance members. The tests use them to call handlers and to reach fields
    ''' that the forms do not expose.
    ''' </summary>
    Private Shared ReadOnly Skryte As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>Chooses the category in the tree and the record in its list, as by clicking.</summary>
    Friend Shared Sub Vybrat(f As frmHesla, typ As String, Optional popis As String = Nothing)
        ' Walks the slash-separated path one level at a time. For "Web/Banka" it takes the
        ' top-level node "Web", then its child "Banka". First throws if any part is missing.
        Dim uzly As TreeNodeCollection = f.trvKategorie.Nodes
        Dim uzel As TreeNode = Nothing
        For Each cast As String In typ.Split("/"c)
            uzel = uzly.Cast(Of TreeNode)().First(Function(n) n.Text = cast)
            uzly = uzel.Nodes
        Next
        f.trvKategorie.SelectedNode = uzel
        If popis IsNot Nothing Then
            ' Takes the first record in the list whose text equals popis, so two records with the
            ' same description cannot be told apart here.
            Dim polozka As ListViewItem = f.lvwZaznamy.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = popis)
            polozka.Selected = True
            ' Setting Selected does not raise ItemActivate, so the form's private activation
            ' handler is invoked directly, as a double-click would.
            GetType(frmHesla).GetMethod("lvwZaznamy_ItemActivate", Skryte).Invoke(f, New Object() {f.lvwZaznamy, EventArgs.Empty})
        End If
    End Sub

    ''' <summary>Ctrl with the key, held long enough for the timers that watch the keyboard.</summary>
    Friend Shared Sub Klavesy(klavesa As String)
        ' Presses Ctrl before the key and releases them in reverse order. Cekej with a condition
        ' that never holds just waits out its full limit of 1 after each step.
        Xdotool("keydown ctrl keydown " & klavesa)
        Cekej(Function() False, 1)
        Xdotool("keyup " & klavesa & " keyup ctrl")
        Cekej(Function() False, 1)
    End Sub

    Private Shared Function Seznam(f As frmHesla) As String()
        ' Returns the texts of the shown list items in their current order.
        Return f.lvwZaznamy.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub PridaniUpravaDuplikaceAVymazaniZaznamu()
        Spust(Sub()
                  ' Starts with one record, Web/Pošta. The new record below becomes the second.
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"))
                  Dim prazdne As Boolean, sila As String = Nothing
                  Odpovez(Of dlgAddEdit)(Sub(d)
                                             ' An empty login makes the first OK fail. The nested
                                             ' handler confirms that the "Neopravili" message was
                                             ' shown and closes it.
                                             d.txtLogin.Text = ""
                                             d.txtStranka.Text = "http://ucet.example/"
                                             Odpovez(Of Form)(Sub(m)
                                                                  prazdne = True
                                                                  m.DialogResult = DialogResult.OK
                                                              End Sub, Function(m) m.GetType().Name = "MessageBoxForm" AndAlso TextZpravy(m).StartsWith("Neopravili"))
                                             d.OK_Button.PerformClick()
                                             ' Refused: the dialog stays open, and the correction goes on in it.
                                             Odpovez(Of dlgAddEdit)(Sub(o)
                                                                        ' Registered before the menu click that opens the
                                                                        ' category dialog. Typing "Web/Banka" there makes
                                                                        ' the new record's category a subcategory of Web.
                                                                        Odpovez(Of dlgPridatPrejmenovat)(Sub(p)
                                                                                                             p.txtKategorie.Text = "Web/Banka"
                                                                                                             p.OK_Button.PerformClick()
                                                                                                         End Sub)
                                                                        o.PřidatKategoriiToolStripMenuItem.PerformClick()
                                                                        ' Opens the generator and creates a password. The
                                                                        ' strength label is read at once and must say
                                                                        ' "Bezpečné".
                                                                        o.btnTvorbaHesla.PerformClick()
                                                                        o.cmdGenerate.PerformClick()
                                                                        sila = o.txtPassword.lblPower.Text
                                                                        o.txtPopis.Text = "Účet"
                                                                        o.txtLogin.Text = "jan"
                                                                        o.OK_Button.PerformClick()
                                                                    End Sub)
                                         End Sub)
                  f.tsmNovyZ.PerformClick()
                  Assert.True(prazdne)
                  Assert.Equal("Bezpečné", sila)
                  ' The collection has two items and the new one is at index 2, so it is indexed
                  ' from 1.
                  Assert.Equal(2, cColHesla.Count)
                  Assert.Equal("Web/Banka", cColHesla(2).Typ)
                  ' The generated password was stored, so the record's password is not empty.
                  Assert.NotEqual("", cColHesla(2).Password)
                  Assert.Equal("http://ucet.example/", cColHesla(2).Stranka)

                  ' Editing the record must change only its address. The count and the category
                  ' stay the same.
                  Vybrat(f, "Web/Banka", "Účet")
                  Odpovez(Of dlgAddEdit)(Sub(d)
                                             d.txtStranka.Text = "http://banka.example/"
                                             d.OK_Button.PerformClick()
                                         End Sub)
                  f.tsmEditovatZ.PerformClick()
                  Assert.Equal(2, cColHesla.Count)
                  Assert.Equal("http://banka.example/", cColHesla(2).Stranka)
                  Assert.Equal("Web/Banka", cColHesla(2).Typ)

                  Vybrat(f, "Web/Banka", "Účet")
                  ' Each duplicate goes next to its source with a numbered "Kopie" prefix: first
                  ' "Kopie - Účet", then "Kopie (2) - Účet".
                  f.tsmDuplikovatZ.PerformClick()
                  f.tsmDuplikovatZ.PerformClick()
                  Assert.Equal({"Účet", "Kopie - Účet", "Kopie (2) - Účet"}, cColHesla.Cast(Of clsHesla)().Where(Function(z) z.Typ = "Web/Banka").Select(Function(z) z.Popis).ToArray())

                  Vybrat(f, "Web/Banka", "Kopie - Účet")
                  ' The delete confirmation is answered Yes before the click raises it. Four
                  ' records minus one leaves three.
                  OdpovezZprave("Opravdu chcete vymazat tento záznam?", DialogResult.Yes)
                  f.tsmVymazatZ.PerformClick()
                  Assert.DoesNotContain("Kopie - Účet", cColHesla.Cast(Of clsHesla)().Select(Function(z) z.Popis))
                  Assert.Equal(3, cColHesla.Count)
              End Sub)
    End Sub

    <Fact>
    Public Sub StejnyPopisVeStejneKategoriiAProslaPlatnost()
        Spust(Sub()
                  ' Steam's expiry date is yesterday, stored in the ToBinary form the records
                  ' keep.
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"), Zaznam("Hry", "Steam", platnostDo:=Date.Now.Date.AddDays(-1).ToBinary()))
                  ' Only the category is chosen, so the new record goes into Web. There it meets
                  ' the existing Pošta.
                  Vybrat(f, "Web")
                  ' The duplicate warning is answered Yes, and the rename dialog that follows
                  ' changes the description to "Pošta 2".
                  OdpovezZprave("Web - Pošta již existuje.", DialogResult.Yes)
                  Odpovez(Of dlgPridatPrejmenovat)(Sub(p)
                                                       p.txtKategorie.Text = "Pošta 2"
                                                       p.OK_Button.PerformClick()
                                                   End Sub)
                  Odpovez(Of dlgAddEdit)(Sub(d)
                                             d.txtPopis.Text = "Pošta"
                                             d.txtLogin.Text = "eva"
                                             d.OK_Button.PerformClick()
                                         End Sub)
                  f.tsmNovyZ.PerformClick()
                  ' The third record holds the description from the rename dialog, not the "Pošta"
                  ' typed in the edit dialog.
                  Assert.Equal("Pošta 2", cColHesla(3).Popis)

                  ' A stored expiry date already past is refused when the record is edited.
                  Vybrat(f, "Hry", "Steam")
                  Dim odmitnuto As Boolean
                  Odpovez(Of dlgAddEdit)(Sub(d)
                                             OdpovezZprave("Neopravili", DialogResult.OK)
                                             d.OK_Button.PerformClick()
                                             ' The dialog is still visible after OK only if the
                                             ' save was refused.
                                             odmitnuto = d.Visible
                                             ' Without a limited expiry the date is not checked, and the record is saved.
                                             d.chbOmezenaPlatnost.Checked = False
                                             OdpovezZprave("Neopravili", DialogResult.OK)
                                             d.OK_Button.PerformClick()
                                             ' If the second OK was also refused, Cancel closes
                                             ' the dialog so the edit click can return.
                                             If d.Visible Then d.Cancel_Button.PerformClick()
                                         End Sub)
                  f.tsmEditovatZ.PerformClick()
                  Assert.True(odmitnuto)
                  Assert.Equal(3, cColHesla.Count)
                  ' The count is unchanged, and an expiry that is not limited is stored as 0.
                  Assert.Equal(0L, cColHesla.Cast(Of clsHesla)().Single(Function(z) z.Popis = "Steam").PlatnostDo)
              End Sub)
    End Sub

    <Fact>
    Public Sub KategorieBarvyPrejmenovaniAOdstraneni()
        Spust(Sub()
                  ' Records that expire within 7 days count as expiring soon.
                  Settings.ShowPasswordExpirationDay = 7
                  ' Prošlé expires today, Brzy in 3 days and Později in 30 days, while Pošta has
                  ' no expiry. Účet is in the Web/Banka subcategory.
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"), Zaznam("Web/Banka", "Účet"),
                                                      Zaznam("Web", "Prošlé", platnostDo:=Date.Now.Date.ToBinary()),
                                                      Zaznam("Web", "Brzy", platnostDo:=Date.Now.Date.AddDays(3).ToBinary()),
                                                      Zaznam("Web", "Později", platnostDo:=Date.Now.Date.AddDays(30).ToBinary()))
                  Vybrat(f, "Web")
                  Dim barvy As Dictionary(Of String, Color) = f.lvwZaznamy.Items.Cast(Of ListViewItem)().ToDictionary(Function(i) i.Text, Function(i) i.BackColor)
                  ' The Web list shows only the four records directly in Web, not Účet from its
                  ' subcategory.
                  Assert.Equal(New HashSet(Of String)({"Brzy", "Později", "Pošta", "Prošlé"}), New HashSet(Of String)(barvy.Keys))
                  ' Today's expiry shows as red and an expiry 3 days away, inside the 7-day
                  ' window, as orange. Later dates and records with no expiry get neither colour.
                  Assert.Equal(Color.Red, barvy("Prošlé"))
                  Assert.Equal(Color.Orange, barvy("Brzy"))
                  Assert.NotEqual(Color.Orange, barvy("Později"))
                  Assert.NotEqual(Color.Red, barvy("Pošta"))

                  Odpovez(Of dlgPridatPrejmenovat)(Sub(p)
                                                       p.txtKategorie.Text = "Internet"
                                                       p.OK_Button.PerformClick()
                                                   End Sub)
                  f.tsmPrejmenovatK.PerformClick()
                  ' Renaming Web moves its four records to "Internet". The subcategory record
                  ' keeps its old path "Web/Banka".
                  Assert.Equal(4, cColHesla.Cast(Of clsHesla)().Count(Function(z) z.Typ = "Internet"))
                  Assert.Equal("Web/Banka", cColHesla.Cast(Of clsHesla)().Single(Function(z) z.Popis = "Účet").Typ)

                  Vybrat(f, "Internet")
                  ' The category delete is confirmed Yes, and it removes all four Internet
                  ' records. Only Účet remains.
                  OdpovezZprave("Opravdu chcete odstranit celou kategorii?", DialogResult.Yes)
                  f.tsmOdstranitK.PerformClick()
                  Assert.Equal({"Účet"}, cColHesla.Cast(Of clsHesla)().Select(Function(z) z.Popis).ToArray())
              End Sub)
    End Sub

    <Fact>
    Public Sub HledaniPredVyprsenimRazeniAZobrazeni()
        Spust(Sub()
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta"), Zaznam("Banka", "Účet", platnostDo:=Date.Now.Date.ToBinary()), Zaznam("Hry", "Steam"))
                  f.tsmNajit.PerformClick()
                  ' The find dialog is reached as the project's default form instance, the one the
                  ' menu click opened.
                  Dim hledani As dlgFind = Global.Password.NET.My.MyProject.Forms.dlgFind
                  hledani.txtNajit.Text = ""
                  ' An empty search text raises a message, which is answered OK so that btnNajit
                  ' returns.
                  OdpovezZprave("Hledaný text nemůže mít nulovou délku.", DialogResult.OK)
                  hledani.btnNajit.PerformClick()
                  hledani.txtNajit.Text = "JAN"
                  hledani.chkPopis.Checked = False
                  hledani.chkLogin.Checked = True
                  hledani.chkVelikostPisma.Checked = False
                  ' With case ignored, "JAN" matches the login of all three records. Once case is
                  ' matched below, none of them matches.
                  hledani.btnNajit.PerformClick()
                  Assert.Equal(3, f.lvwZaznamy.Items.Count)
                  hledani.chkVelikostPisma.Checked = True
                  hledani.btnNajit.PerformClick()
                  Assert.Equal(0, f.lvwZaznamy.Items.Count)
                  hledani.chkLogin.Checked = False
                  hledani.chkPopis.Checked = True
                  hledani.txtNajit.Text = "Steam"
                  hledani.btnNajit.PerformClick()
                  Assert.Equal({"Steam"}, Seznam(f))
                  hledani.Cancel_Button.PerformClick()

                  ' Only Účet has an expiry date, today, so it is the only record listed as
                  ' expiring.
                  f.tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla.PerformClick()
                  Assert.Equal({"Účet"}, Seznam(f))

                  ' The sort menus reorder the record collection itself by category, not just the
                  ' list on screen.
                  f.tsmSeraditZaznamyAZ.PerformClick()
                  Assert.Equal({"Banka", "Hry", "Web"}, cColHesla.Cast(Of clsHesla)().Select(Function(z) z.Typ).ToArray())
                  f.tsmSeraditZaznamyZA.PerformClick()
                  Assert.Equal({"Web", "Hry", "Banka"}, cColHesla.Cast(Of clsHesla)().Select(Function(z) z.Typ).ToArray())

                  Dim sloupec As MethodInfo = GetType(frmHesla).GetMethod("lvwZaznamy_ColumnClick", Skryte)
                  ' Clicking the same column header twice flips the list from ascending to
                  ' descending.
                  sloupec.Invoke(f, New Object() {f.lvwZaznamy, New ColumnClickEventArgs(2)})
                  Assert.Equal(SortOrder.Ascending, f.lvwZaznamy.Sorting)
                  sloupec.Invoke(f, New Object() {f.lvwZaznamy, New ColumnClickEventArgs(2)})
                  Assert.Equal(SortOrder.Descending, f.lvwZaznamy.Sorting)

                  Dim detaily As View = f.lvwZaznamy.View
                  ' The details menu toggles the view. The second click restores it for the checks
                  ' that follow.
                  f.tsmZobrazitDetaily.PerformClick()
                  Assert.NotEqual(detaily, f.lvwZaznamy.View)
                  f.tsmZobrazitDetaily.PerformClick()

                  Vybrat(f, "Hry")
                  ' Passwords are masked in the fourth column until the display menu is turned on.
                  ' The second click masks them again.
                  Assert.Equal("***********", f.lvwZaznamy.Items(0).SubItems(3).Text)
                  f.tsmZobrazitHesla.PerformClick()
                  Assert.Equal("Heslo-Steam", f.lvwZaznamy.Items(0).SubItems(3).Text)
                  f.tsmZobrazitHesla.PerformClick()

                  ' Both menus toggle visibility, so hiding and then showing each bar must end
                  ' with both visible.
                  f.tsmNastrojovaLista.PerformClick()
                  f.tsmStavovyRadek.PerformClick()
                  Assert.False(f.tlsNabidka.Visible Or f.stsNabidka.Visible)
                  f.tsmNastrojovaLista.PerformClick()
                  f.tsmStavovyRadek.PerformClick()
                  Assert.True(f.tlsNabidka.Visible And f.stsNabidka.Visible)
              End Sub)
    End Sub

    <Fact>
    Public Sub PlovouciOknoAAdresaPretazenaNaServer()
        Spust(Sub()
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta", "http://posta.example/"), Zaznam("Web", "Banka", "http://b.cz"))
                  Vybrat(f, "Web")
                  f.tsmZobrazitPlujiciOkno.PerformClick()
                  Dim okno As frmOkno = Global.Password.NET.My.MyProject.Forms.frmOkno
                  Assert.True(okno.Visible)
                  Assert.Equal("Web", okno.trvKategorie.Nodes(0).Text)
                  ' The floating window shows the selected category and one entry for each of its
                  ' two records.
                  Assert.Equal(2, okno.cboHodnoty.Items.Count)
                  ' The 40 % opacity menu is stored in the settings as the byte 40.
                  okno.tsm40.PerformClick()
                  Assert.Equal(CByte(40), Settings.FloatingWindowOpacity)

                  Dim adresa As New DragEventArgs(New DataObject(DataFormats.Text, "b.cz"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
                  ' The drop handler is private, so it is invoked directly with a text drag of
                  ' "b.cz". It must find Banka by its address, show it in the title and copy its
                  ' login.
                  GetType(frmOkno).GetMethod("lblAnalyzator_DragDrop", Skryte).Invoke(okno, New Object() {okno.lblAnalyzator, adresa})
                  Assert.Equal("Banka", okno.Text)
                  Assert.Equal("jan", Clipboard.GetText())

                  ' The notify icon menu closes the floating window, disposing it and turning its
                  ' setting off.
                  f.tsmNotifyIconZobrazitPlujiciOkno.PerformClick()
                  Assert.True(okno.IsDisposed)
                  Assert.Equal(CByte(0), Settings.ShowFloatingWindow)
              End Sub)
    End Sub

    <Fact>
    Public Sub SchrankaJmenoHesloAVymazaniKlavesami()
        Spust(Sub()
                  Dim f As frmHesla = HlavniSeZaznamy(Zaznam("Web", "Pošta", "http://posta.example/"), Zaznam("Web", "Banka", "http://banka.example/"))
                  ' Brings the form forward before keys are sent to it.
                  f.Activate()
                  Vybrat(f, "Web", "Banka")
                  ' Selecting a record copies its login to the clipboard.
                  Assert.Equal("jan", Clipboard.GetText())
                  ' The first Ctrl+V swaps the copied login for the password, and the second one
                  ' empties the clipboard.
                  Klavesy("v")
                  Assert.True(Cekej(Function() Clipboard.GetText() = "Heslo-Banka"), "Ctrl+V: " & Clipboard.GetText())
                  Klavesy("v")
                  Assert.True(Cekej(Function() Not Clipboard.ContainsText()), "Ctrl+V 2: " & Clipboard.GetText())

                  ' Ctrl+C of an address anywhere finds its record and copies its login.
                  Clipboard.SetText("http://posta.example/")
                  Klavesy("c")
                  ' The found record's description appears in the group box title, and its login
                  ' replaces the copied address.
                  Assert.True(Cekej(Function() f.grbHodnoty.Text = "Pošta"), "Ctrl+C: " & f.grbHodnoty.Text & " " & Clipboard.GetText())
                  Assert.Equal("jan", Clipboard.GetText())

                  ' Cleared two minutes after the login was copied.
                  Settings.ClearClipboard2Min = 1
                  ' Moving Tick three minutes into the past makes the two-minute limit already
                  ' passed, so the clear happens without a real wait.
                  Tick = Date.Now.AddMinutes(-3)
                  Assert.True(Cekej(Function() Not Clipboard.ContainsText()))
              End Sub)
    End Sub

    <Fact>
    Public Sub PrechodNaPrihlaseniAPoznamkaOtevrouAdresu()
        ' A recording xdg-open first on PATH stands for the desktop's browser.
        Dim slozka As String = Soubory.NovaSlozka()
        ' The script appends its first argument as a line to the "adresy" file, and chmod makes it
        ' executable.
        Dim adresy As String = Path.Combine(slozka, "adresy")
        File.WriteAllText(Path.Combine(slozka, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & adresy & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(slozka, "xdg-open") & """").WaitForExit()
        Dim cesta As String = Environment.GetEnvironmentVariable("PATH")
        ' The folder goes first on PATH so this script is found before any other xdg-open. PATH is
        ' restored in Finally.
        Environment.SetEnvironmentVariable("PATH", slozka & ":" & cesta)
        Try
            Spust(Sub()
                      Dim f As frmHesla = HlavniSeZaznamy(New clsHesla("Web", 1, "http://banka.example/login", "Banka", "jan", "Heslo-Banka", "www.banka.example/poznamka", "", 0))
                      Vybrat(f, "Web", "Banka")
                      ' The clipboard is emptied first, so the login found below must have been
                      ' copied by the menu.
                      Clipboard.Clear()
                      f.tsmPrejitNaPrihlaseni.PerformClick()
                      Assert.Equal("jan", Clipboard.GetText())
                      ' OnClick is protected, so it is invoked through reflection to click the
                      ' note label.
                      GetType(Control).GetMethod("OnClick", Skryte).Invoke(f.lblUdaj1, New Object() {EventArgs.Empty})
                  End Sub)
            ' The addresses are written by separate processes, so the test waits until both lines
            ' exist.
            Assert.True(Cekej(Function() File.Exists(adresy) AndAlso File.ReadAllLines(adresy).Length = 2))
            Assert.Equal({"http://banka.example/login", "http://www.banka.example/poznamka"}, File.ReadAllLines(adresy))
        Finally
            Environment.SetEnvironmentVariable("PATH", cesta)
        End Try
    End Sub

End Class
