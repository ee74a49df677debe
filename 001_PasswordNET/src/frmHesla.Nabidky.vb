' Handles the main password form's drag-and-drop, menu, label and toolbar events: it opens dropped
' files, opens record addresses, copies or drags logins and passwords, lists expiring records,
' sorts, and toggles panels, the floating window and password display. Most handlers first reset
' BezpecnostniLimit to Settings.LockSec. They share cColHesla, whose records are indexed from 1,
' and Polozka, where 0 means no record is selected, so actions on a record require both a
' non-empty collection and Polozka <> 0. The flags ZobrazitZPredVyprsenim, ZobrazitNajit and
' ZobrazitNajitClick record which list is showing, so a later display change can rebuild that same
' list. Web addresses from records go through OtevritWebovouAdresu, which validates them before
' OtevritAdresu is called.
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml

Partial Public Class frmHesla
    Inherits System.Windows.Forms.Form

#Region " Drag & Drop XML soubor "

    ''' <summary>
    ''' Opens a file dropped on the record list, the values group or the category tree. Only the
    ''' first dropped path is used, and its extension must be exactly ".xml" or ".crpf", so
    ''' "Data.XML" is ignored. If Ulozeno is False the user is asked first: Yes passes mode 4 and
    ''' the dropped path to UlozeniSouboru, No discards the changes and opens the file, and Cancel
    ''' does nothing.
    ''' </summary>
    Private Sub grbHodnoty_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwZaznamy.DragDrop, grbHodnoty.DragDrop, trvKategorie.DragDrop
        Dim s() As String = e.Data.GetData(DataFormats.FileDrop)
        If System.IO.Path.GetExtension(s(0)) = ".xml" Or System.IO.Path.GetExtension(s(0)) = ".crpf" Then
            BezpecnostniLimit = Settings.LockSec
            If Ulozeno = False Then
                Dim DialogResultUloz As DialogResult = MessageBox.Show("Obsah souboru se změnil." & vbNewLine & vbNewLine & _
                "Chcete změny uložit?", "Password.NET", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If DialogResultUloz = Windows.Forms.DialogResult.Yes Then
                    UlozeniSouboru(4, s(0))
                ElseIf DialogResultUloz = Windows.Forms.DialogResult.No Then
                    OtevreniSouboru(s(0))
                End If
            Else
                OtevreniSouboru(s(0))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any file drop gets the copy cursor here. The extension filter is applied only when the drop
    ''' happens.
    ''' </summary>
    Private Sub grbHodnoty_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwZaznamy.DragEnter, grbHodnoty.DragEnter, trvKategorie.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

#Region " Kliknutí na položku "

    ''' <summary>
    ''' Opens the record's page, then puts the login on the clipboard and sets LoginPassword, Tick
    ''' and tmrSend for the timer code. If lblStranka holds no usable address, OtevritWebovouAdresu
    ''' throws before the clipboard is touched, and SchrankaStav(5) runs instead of SchrankaStav(1).
    ''' </summary>
    Private Sub tsmZaznamyPrejitNaPrihlaseni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZaznamyPrejitNaPrihlaseni.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 And Polozka <> 0 Then
            Try
                OtevritWebovouAdresu(lblStranka.Text)
                Clipboard.SetText(cColHesla(Polozka).login, TextDataFormat.Text)
                SchrankaStav(1)
                LoginPassword = 1
                Tick = DateTime.Now
                tmrSend.Enabled = True
            Catch ex As Exception
                SchrankaStav(5)
            End Try
        End If
    End Sub

#End Region

#Region " Přesunutí myší do okna "

    Private Sub lblLogin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblLogin.MouseDown
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 And Polozka <> 0 Then
            ' The drag carries the login text exactly as the label shows it.
            lblLogin.DoDragDrop(lblLogin.Text, DragDropEffects.Move Or DragDropEffects.Copy)
        End If
    End Sub

    Private Sub lblPassword_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblPassword.MouseDown
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 And Polozka <> 0 Then
            Try
                ' The password is taken from the record rather than from a label, so the drop
                ' always receives the stored password whatever the form displays. Errors while
                ' dragging are ignored.
                lblLogin.DoDragDrop(cColHesla(Polozka).password, DragDropEffects.Move Or DragDropEffects.Copy)
            Catch ex As Exception
            End Try
        End If
    End Sub

#End Region

#Region " Pohyb po internetu "

    Private Sub lblUdaj1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUdaj1.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 And Polozka <> 0 Then
            Try
                OtevritWebovouAdresu(lblUdaj1.Text)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub lblUdaj2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUdaj2.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 And Polozka <> 0 Then
            Try
                OtevritWebovouAdresu(lblUdaj2.Text)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Shared Sub OtevritWebovouAdresu(ByVal adresa As String)
        Dim odkaz As Uri = Nothing
        Dim hodnota As String = adresa.Trim()
        If Not JeWebovaAdresa(hodnota, odkaz) AndAlso Not JeWebovaAdresa("http://" & hodnota, odkaz) Then
            Throw New ArgumentException("Neplatná adresa.", "adresa")
        End If
        ' Because of AndAlso the second check runs only when the first fails, so odkaz always
        ' holds the URI that passed. AbsoluteUri passes on its normalised form.
        OtevritAdresu(odkaz.AbsoluteUri)
    End Sub

    Private Shared Function JeWebovaAdresa(ByVal hodnota As String, ByRef odkaz As Uri) As Boolean
        Return Uri.TryCreate(hodnota, UriKind.Absolute, odkaz) AndAlso (odkaz.Scheme = Uri.UriSchemeHttp OrElse odkaz.Scheme = Uri.UriSchemeHttps)
    End Function

#End Region

#Region " Menu 'Nástroje' >> 'Container' >> &Najít heslo... "

    Private Sub tsmNajitHeslo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNajitHeslo.Click
        BezpecnostniLimit = Settings.LockSec
        ' Creates a new search dialog and shows it modally. Owner keeps it above this form. Unlike
        ' tsmNajit_Click, no display flags are changed.
        Dim dlgSrch As New dlgFind
        dlgSrch.Owner = Me
        dlgSrch.ShowDialog()
        dlgSrch.Close()
    End Sub

#End Region

#Region " Menu 'Nástroje' >> 'Container' >> &Nastavení... "

    Private Sub tsmNastaveni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNastaveni.Click
        BezpecnostniLimit = Settings.LockSec
        Dim dlgSttng As New dlgNastaveni
        dlgSttng.Owner = Me
        dlgSttng.ShowDialog()
        dlgSttng.Close()
    End Sub

#End Region

#Region " Menu 'Nástroje' >> 'Container' >> Aktualizovat této &aplikaci... "

    Private Sub tsmAktualizovatProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAktualizovatProgram.Click
        BezpecnostniLimit = Settings.LockSec
        Dim dlgBE As New dlgAktualizace
        dlgBE.Owner = Me
        dlgBE.ShowDialog()
        dlgBE.Close()
    End Sub

#End Region

#Region " Menu 'Nástroje' >> 'Container' >> Aktualzov&at tuto aplikaci ručně... "

    Private Sub tsmAktualizovatProgramManualne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAktualizovatProgramManualne.Click
        BezpecnostniLimit = Settings.LockSec
        Try
            ' Any failure to open the download page is silently ignored.
            OtevritAdresu("http://www.passwordnet.example/download.php")
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Menu 'Nápověda' >> 'Container' >> 'Nápověda' "

    Private Sub tsmNapoveda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNapoveda.Click
        BezpecnostniLimit = Settings.LockSec


        ' == Zavolání zvnější části nápovědy ==
        If IO.File.Exists(Application.StartupPath & "\Help\Password.NET Help.exe") = False Then
            MessageBox.Show("Soubor nenalezen." & vbNewLine & vbNewLine & Application.StartupPath & "\Help\Password.NET Help.exe", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                ' The path is wrapped in quotes because the file name contains a space.
                Shell("""" & Application.StartupPath & "\Help\Password.NET Help.exe" & """", AppWinStyle.NormalFocus)
            Catch ex As Exception
            End Try
        End If
    End Sub

#End Region

#Region " Menu 'Nápověda' >> 'Container' >> 'Dar a&Zaplať' "

    Private Sub tsmDarovani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDarovani.Click
        BezpecnostniLimit = Settings.LockSec
        Dim dlgPayPal As New dlgDarovani
        dlgPayPal.Owner = Me
        dlgPayPal.ShowDialog()
        dlgPayPal.Close()
    End Sub

#End Region

#Region " Menu 'Nápověda' >> 'Container' >> Pokyny k &vytvoření hesla "

    Private Sub tsmPokynyKVytvareniHesel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPokynyKVytvareniHesel.Click
        BezpecnostniLimit = Settings.LockSec

        ' == Zavolání zvnější části nápovědy ==
        If IO.File.Exists(Application.StartupPath & "\Help\Password.NET Help.exe") = False Then
            MessageBox.Show("Soubor nenalezen." & vbNewLine & vbNewLine & Application.StartupPath & "\Help\Password.NET Help.exe", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Try
                ' Launches the same help program, this time with the argument 1 after the quoted
                ' path.
                Shell("""" & Application.StartupPath & "\Help\Password.NET Help.exe" & """ 1", AppWinStyle.NormalFocus)
            Catch ex As Exception
            End Try
        End If
    End Sub

#End Region

#Region " Menu 'Nápověda' >> 'Container' >> Zobrazit &Tip Dne "

    Private Sub tsmZobrazitTipDne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZobrazitTipDne.Click
        BezpecnostniLimit = Settings.LockSec
        Dim dlgTipDne As New dlgTipOfTheDay
        dlgTipDne.Owner = Me
        dlgTipDne.ShowDialog()
        dlgTipDne.Close()
    End Sub

#End Region

#Region " Menu 'Nápověda' >> 'Container' >> Stránky &aplikace "

    Private Sub tsmStrankyProgramu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmStrankyProgramu.Click
        BezpecnostniLimit = Settings.LockSec
        Try
            OtevritAdresu("http://www.passwordnet.example/")
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Menu 'Nápověda' >> 'Container' >> O aplikaci... "

    Private Sub tsmOProgramu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOProgramu.Click
        BezpecnostniLimit = Settings.LockSec
        Dim dlgInfo As New About
        dlgInfo.Owner = Me
        dlgInfo.ShowDialog()
        dlgInfo.Close()
    End Sub

#End Region

#Region " Menu 'Hledání' >> 'Container' >> Na&jít... "

    Private Sub tsmNajit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNajit.Click
        BezpecnostniLimit = Settings.LockSec
        ' Uses the form's default dlgFind instance modelessly. The flags are set so that
        ' tsmZobrazitHesla_Click later reruns this search instead of refreshing the normal list.
        If cColHesla.Count() > 0 Then
            ZobrazitNajit = True
            ZobrazitZPredVyprsenim = False
            dlgFind.Owner = Me
            dlgFind.Show()
        End If
    End Sub

#End Region

#Region " Menu 'Hledání' >> 'Container' >> Zobrazit záznamy před &vypršením platnosti hesla "

    ''' <summary>
    ''' Rebuilds lvwZaznamy with only the records that have an expiry date. PlatnostDo holds a Date
    ''' binary value, and 0 means no expiry. Records already expired by the start of today are added
    ''' in red. Records whose expiry minus Settings.ShowPasswordExpirationDay days falls on or
    ''' before today are added in orange. For example, with an expiry on the 10th and a setting of
    ''' 7, 10 − 7 = 3, so the record is orange from the 3rd onwards. Items that meet neither test
    ''' are built but never added.
    ''' </summary>
    Private Sub tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 Then
            ZobrazitZPredVyprsenim = True
            ZobrazitNajit = False
            ZobrazitNajitClick = False

            Dim popisZaznamu As String

            ' The list is cleared before the loop, so an empty result leaves the list empty.
            lvwZaznamy.Items.Clear()

            For index As Short = 1 To cColHesla.Count
                popisZaznamu = cColHesla(index).popis
                Try
                    Dim Zaznamy As New ListViewItem(popisZaznamu)
                    If cColHesla(index).PlatnostDo <> 0 Then
                        Zaznamy.ImageIndex = 0
                        Try
                            Zaznamy.Tag = cColHesla(index).ID
                            Zaznamy.SubItems.Add(cColHesla(index).stranka)
                            Zaznamy.SubItems.Add(cColHesla(index).login)
                            ' The password column uses the same TvorbaHesla conversion as the
                            ' other views, so it follows the show-password setting.
                            Zaznamy.SubItems.Add(TvorbaHesla(cColHesla(index).password))
                            Zaznamy.SubItems.Add(cColHesla(index).udaj1)
                            Zaznamy.SubItems.Add(cColHesla(index).udaj2)
                            If cColHesla(index).platnostdo = 0 Then
                                Zaznamy.SubItems.Add("")
                            Else
                                Zaznamy.SubItems.Add(Date.FromBinary(cColHesla(index).platnostdo))
                            End If
                            Dim PlatnostDoVypsani As Date = Date.FromBinary(cColHesla(index).PlatnostDo)
                            Select Case PlatnostDoVypsani
                                ' The full expiry timestamp is compared with midnight today, so an
                                ' expiry later today does not count as expired here.
                                Case <= Date.Now.Date
                                    lvwZaznamy.Items.Add(Zaznamy).BackColor = Color.Red
                                    Exit Select
                                Case Else
                                    ' A setting of 0 turns off the orange warnings entirely, and
                                    ' only expired records are listed.
                                    If Settings.ShowPasswordExpirationDay > 0 Then
                                        PlatnostDoVypsani = PlatnostDoVypsani.AddDays(-Settings.ShowPasswordExpirationDay)
                                        Select Case PlatnostDoVypsani
                                            Case <= Date.Now.Date
                                                lvwZaznamy.Items.Add(Zaznamy).BackColor = Color.Orange
                                                Exit Select
                                        End Select
                                    End If
                            End Select
                        Catch ex As Exception
                        End Try
                    End If
                Catch ex As Exception
                End Try
                ' Pumps window messages on each pass, so the form keeps responding while a long
                ' collection is listed.
                Application.DoEvents()
            Next
        End If
    End Sub

#End Region

#Region " Menu 'Zobrazit' >> 'Container' >> &Seřadit záznamy od A do Z "

    ''' <summary>
    ''' Sorting counts as a change to the document. Both saved flags are cleared, so dropping
    ''' another file afterwards triggers the save prompt. The category tree and the value view are
    ''' both refreshed from the reordered collection. The expiring-records and search modes are left
    ''' first.
    ''' </summary>
    Private Sub tsmSeraditZaznamyAZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSeraditZaznamyAZ.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 Then
            ZobrazitZPredVyprsenim = False
            ZobrazitNajitClick = False
            SeraditZaznamy(True)
            AktualizaceKategoriefrmHeslafrmOkno()
            AktualizaceHodnotyfrmHeslafrmOkno(True)
            Ulozeno = False
            UlozenoZaloha = False
        End If
    End Sub

#End Region

#Region " Menu 'Zobrazit' >> 'Container' >> Seřadit záznamy od Z do &A "

    Private Sub tsmSeraditZaznamyZA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSeraditZaznamyZA.Click
        BezpecnostniLimit = Settings.LockSec
        If cColHesla.Count > 0 Then
            ZobrazitZPredVyprsenim = False
            ZobrazitNajitClick = False
            ' Same sequence as the A-to-Z handler, with False asking SeraditZaznamy for descending
            ' order.
            SeraditZaznamy(False)
            AktualizaceKategoriefrmHeslafrmOkno()
            AktualizaceHodnotyfrmHeslafrmOkno(True)
            Ulozeno = False
            UlozenoZaloha = False
        End If
    End Sub

#End Region

#Region " Menu 'Zobrazit' >> Podmenu 'Zobrazit/Skrýt' >> 'Container' >> &Nástrojová lišta "

    Private Sub tsmNastrojovaLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNastrojovaLista.Click
        BezpecnostniLimit = Settings.LockSec
        ' The menu check mark is toggled by hand, and it stays in step with the toolbar's
        ' visibility.
        If tsmNastrojovaLista.Checked = True Then
            tsmNastrojovaLista.Checked = False
            Me.tlsNabidka.Visible = False
        Else
            tsmNastrojovaLista.Checked = True
            Me.tlsNabidka.Visible = True
        End If
    End Sub

#End Region

#Region " Menu 'Zobrazit' >> Podmenu 'Zobrazit/Skrýt' >> 'Container' >> Stavový &řádek "

    Private Sub tsmStavovyRadek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmStavovyRadek.Click
        BezpecnostniLimit = Settings.LockSec
        ' Same manual toggle as the toolbar item, applied to the status bar.
        If tsmStavovyRadek.Checked = True Then
            tsmStavovyRadek.Checked = False
            Me.stsNabidka.Visible = False
        Else
            tsmStavovyRadek.Checked = True
            Me.stsNabidka.Visible = True
        End If
    End Sub

#End Region

#Region " Menu 'Zobrazit' >> 'Container' >> Zobrazit plovoucí &okno "

    ''' <summary>
    ''' Reached from both the main menu and the tray menu. Settings.ShowFloatingWindow (0 or 1) is
    ''' the single state that decides whether the window is opened or closed, and both check marks
    ''' are kept in step with it.
    ''' </summary>
    Private Sub tsmZobrazitPlujiciOkno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZobrazitPlujiciOkno.Click, tsmNotifyIconZobrazitPlujiciOkno.Click
        BezpecnostniLimit = Settings.LockSec
        If Settings.ShowFloatingWindow = 0 Then
            Settings.ShowFloatingWindow = 1
            Me.tsmZobrazitPlujiciOkno.Checked = True
            tsmNotifyIconZobrazitPlujiciOkno.Checked = True
            ' OknoShow is True only while the window is shown, positioned and filled, and it is
            ' cleared at the end of this branch.
            OknoShow = True
            frmOkno.Show()

            ' == Umístění okna ==
            Dim Atributy As Object
            ' FloatingWindowPos holds "left top width height" separated by spaces. For example,
            ' "100 200 300 150" places the window at 100,200 with size 300×150, and the string
            ' parts are converted implicitly.
            Atributy = Split(Settings.FloatingWindowPos, " ")
            frmOkno.Left = Atributy(0)
            frmOkno.Top = Atributy(1)
            frmOkno.Width = Atributy(2)
            frmOkno.Height = Atributy(3)

            ' If no record can be read at Polozka, for example when Polozka is 0, the exception is
            ' caught and the window stays open without record text.
            Try
                frmOkno.Text = cColHesla(Polozka).popis
                frmOkno.lblLogin.Text = cColHesla(Polozka).login
                frmOkno.lblPassword.Text = TvorbaHesla(cColHesla(Polozka).password)
            Catch ex As Exception
            End Try

            OknoShow = False
        Else
            Settings.ShowFloatingWindow = 0
            tsmZobrazitPlujiciOkno.Checked = False
            tsmNotifyIconZobrazitPlujiciOkno.Checked = False
            frmOkno.Close()
        End If
    End Sub

#End Region

#Region " Menu 'Zobrazit' >> 'Container' >> &Zobrazit hesla "

    Private Sub tsmZobrazitHesla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZobrazitHesla.Click, tsmZaznamyZobrazitHesla.Click, tsbZobrazitHesla.Click
        ' Flips Settings.ShowPassword between 1 and 0 and keeps all three controls' check marks in
        ' step. Both branches then redraw whichever list is showing: the expiring-records list,
        ' the search results (only if a search has actually been run, as ZobrazitNajitClick
        ' shows), or otherwise the normal record view.
        If Settings.ShowPassword = 1 Then
            Settings.ShowPassword = 0
            tsmZobrazitHesla.Checked = False
            tsmZaznamyZobrazitHesla.Checked = False
            tsbZobrazitHesla.Checked = False
            If ZobrazitZPredVyprsenim = True Then
                tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(sender, e)
            ElseIf ZobrazitNajit = True Then
                If ZobrazitNajitClick = True Then
                    ' Calls the default find dialog's search handler directly, so the current
                    ' results are redrawn with the new password setting.
                    dlgFind.btnNajit_Click(Me, e)
                End If
            Else
                AktualizaceHodnotyfrmHeslafrmOkno(True)
            End If
        Else
            Settings.ShowPassword = 1
            tsmZobrazitHesla.Checked = True
            tsmZaznamyZobrazitHesla.Checked = True
            tsbZobrazitHesla.Checked = True
            If ZobrazitZPredVyprsenim = True Then
                tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(sender, e)
            ElseIf ZobrazitNajit = True Then
                If ZobrazitNajitClick = True Then
                    dlgFind.btnNajit_Click(Me, e)
                End If
            Else
                AktualizaceHodnotyfrmHeslafrmOkno(True)
            End If
        End If
    End Sub

#End Region

#Region " Menu 'Zobrazit' >> 'Container' >> Zobrazit &detaily "

    Private Sub tsmZobrazitDetaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmZaznamyZobrazitDetaily.Click, tsmZobrazitDetaily.Click
        BezpecnostniLimit = Settings.LockSec
        ' Switches the record list between Details, which shows the column data, and LargeIcon.
        ' Both menu items' check marks are kept in step.
        If tsmZobrazitDetaily.Checked = True Then
            tsmZobrazitDetaily.Checked = False
            Me.tsmZaznamyZobrazitDetaily.Checked = False
            lvwZaznamy.View = View.LargeIcon
        Else
            tsmZobrazitDetaily.Checked = True
            Me.tsmZaznamyZobrazitDetaily.Checked = True
            lvwZaznamy.View = View.Details
        End If
    End Sub

#End Region

End Class
