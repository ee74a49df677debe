' Runs the password window's menu and toolbar commands for categories, records and files, all
' working on the shared record collection cColHesla. The selected category path is in trvFullPath
' and the selected record index is in Polozka. Each command restarts BezpecnostniLimit, changes
' the collection, and then refreshes the tree and the record view through
' AktualizaceKategoriefrmHeslafrmOkno and AktualizaceHodnotyfrmHeslafrmOkno. Every change clears
' Ulozeno and UlozenoZaloha to mark unsaved work, and the Open and New commands check Ulozeno
' before discarding data. Save As writes plain XML, or for .crpf first writes an encrypted backup
' and then the encrypted file through objCryptRSA.
Imports System.IO

Partial Public Class frmHesla
    Inherits System.Windows.Forms.Form

#Region "Deklarace"

    ''' <summary>
    ''' Status bar text left behind when Save As ends on its error path.
    ''' </summary>
    Private Const strChybaUlozeniSouboru As String = "Chyba v ukládání souboru."

#End Region

#Region "Kategorie trvalé"

    ''' <summary>
    ''' Renames the selected category by giving every record whose typ equals trvFullPath exactly
    ''' the name typed in the dialog, keeping all other fields including ID.
    ''' </summary>
    Private Sub tsmPrejmenovatK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmKategoriePrejmenovatK.Click, _
        tsmPrejmenovatK.Click

        ' Restarts the BezpecnostniLimit counter from Settings.LockSec; every command in this file
        ' does this first, so any use of the window restarts the count.
        BezpecnostniLimit = Settings.LockSec

        ' Needs a non-empty collection and a selected category path, otherwise the command does
        ' nothing.
        If cColHesla.Count > 0 And Len(trvFullPath) <> 0 Then
            ' Clearing these flags keeps the later refresh from rerunning the expiry list or the
            ' last search.
            ZobrazitZPredVyprsenim = False
            ZobrazitNajitClick = False

            Dim frm As New dlgPridatPrejmenovat
            frm.Owner = Me
            frm.Text = "Přejmenování kategorie"
            frm.lblTyp.Text = "Zadejte nový název pro kategorii" & vbCrLf & trvFullPath
            ' The dialog starts with the current path so the user edits it rather than retyping
            ' it.
            frm.txtKategorie.Text = trvFullPath

            frm.ShowDialog()

            If frm.DialogResult = DialogResult.OK Then
                ' An empty name only shows the error; the refresh and the unsaved flags below
                ' still run because they sit under the OK branch.
                If Len(frm.txtKategorie.Text) <> 0 Then
                    Dim TypZaznam As String
                    Dim polMax, pol As Short

                    ' polMax is read once, before any record is removed and re-added.
                    polMax = cColHesla.Count
                    For pol = 1 To polMax
                        TypZaznam = cColHesla.Item(pol).typ
                        ' When the new name equals the old one, no record matches this condition
                        ' and the loop changes nothing.
                        If TypZaznam = trvFullPath And frm.txtKategorie.Text <> trvFullPath Then

                            ' A fresh clsHesla takes every field of the old record, with only Typ
                            ' replaced by the new name.
                            cConNewHeslo = New clsHesla
                            With cConNewHeslo
                                .Typ = frm.txtKategorie.Text
                                .ID = cColHesla.Item(pol).ID
                                .Popis = cColHesla.Item(pol).Popis
                                .Stranka = cColHesla.Item(pol).Stranka
                                .Login = cColHesla.Item(pol).Login
                                .Password = cColHesla.Item(pol).Password
                                .Udaj1 = cColHesla.Item(pol).Udaj1
                                .Udaj2 = cColHesla.Item(pol).Udaj2
                                .PlatnostDo = cColHesla.Item(pol).PlatnostDo
                            End With
                            'Vymaže položku záznamu
                            cColHesla.Remove(pol)

                            'Nový typ k editaci
                            cColHesla.Add(Zaznam)
                            ' Remove shifts the later items down by one, so setting pol to 0 makes
                            ' Next continue at 1 and the scan starts over from the first item.
                            pol = 0

                        End If
                        ' Lets the window process messages during long scans of the collection.
                        Application.DoEvents()
                    Next pol

                Else
                    MessageBox.Show("Nevyplnili jste název kategorie.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                AktualizaceKategoriefrmHeslafrmOkno()
                AktualizaceHodnotyfrmHeslafrmOkno(True)

                Ulozeno = False
                UlozenoZaloha = False
            End If

            frm.Close()

        End If
    End Sub

    ''' <summary>
    ''' Deletes, after confirmation, the records of the selected category; subcategories stay
    ''' because OdstraneniKategorii compares typ with the full path exactly.
    ''' </summary>
    Private Sub tsmOdstranitK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        tsmKategorieOdstranitK.Click, _
        tsmOdstranitK.Click

        BezpecnostniLimit = Settings.LockSec

        If cColHesla.Count > 0 And Len(trvFullPath) <> 0 Then
            ZobrazitZPredVyprsenim = False
            ZobrazitNajitClick = False

            If MessageBox.Show("Opravdu chcete odstranit celou kategorii?" & vbCrLf & "(Odstraní se pouze záznamy z dané kategorie, neodstraní se podkategorie)" & vbCrLf & vbCrLf & trvFullPath, "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                OdstraneniKategorii()
                AktualizaceKategoriefrmHeslafrmOkno()
                AktualizaceHodnotyfrmHeslafrmOkno(True)
                Ulozeno = False
                UlozenoZaloha = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the first record whose typ equals trvFullPath, then calls itself to rescan from
    ''' index 1, because removal shifts the indexes. With three matching records it runs four times,
    ''' and the last call finds none and ends.
    ''' </summary>
    Private Sub OdstraneniKategorii()
        Dim TypZaznam As String
        Dim polMax, pol As Short

        polMax = cColHesla.Count
        For pol = 1 To polMax
            TypZaznam = cColHesla.Item(pol).typ
            If TypZaznam = trvFullPath Then
                cColHesla.Remove(pol)
                OdstraneniKategorii()
                ' Ends this call's loop after the recursive call, so its polMax, now larger than
                ' the count, is not used any further.
                Exit For
            End If
            Application.DoEvents()
        Next pol
    End Sub

#End Region

#Region "Záznamy"

    ''' <summary>
    ''' Opens the selected record's address, copies its login to the clipboard, and starts tmrSend
    ''' with LoginPassword set to 1 and Tick set to the current time.
    ''' </summary>
    Private Sub tsmPrejitNaPrihlaseni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        lblStranka.Click, _
        tsmPrejitNaPrihlaseni.Click

        BezpecnostniLimit = Settings.LockSec

        ' Polozka 0 means no record is selected.
        If cColHesla.Count > 0 And Polozka <> 0 Then
            Try
                OtevritAdresu(lblStranka.Text)
                System.Windows.Forms.Clipboard.SetText(cColHesla.Item(Polozka).login, TextDataFormat.Text)
                SchrankaStav(1)
                LoginPassword = 1
                Tick = Date.Now
                tmrSend.Enabled = True
            Catch ex As Exception
                ' A failure in opening the address or in setting the clipboard is reported through
                ' SchrankaStav with a different argument, and the timer is not started.
                SchrankaStav(5)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected record in dlgAddEdit; AddEdit holds 2 while the dialog is open, and on OK
    ''' the dialog's Zaznam is added to the collection.
    ''' </summary>
    Private Sub tsmEditovatZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmZaznamyEditovatZ.Click, _
        tsmEditovatZ.Click

        BezpecnostniLimit = Settings.LockSec

        If cColHesla.Count > 0 And Polozka <> 0 Then
            Dim frm As New dlgAddEdit
            frm.Owner = Me

            AddEdit = 2

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                cColHesla.Add(frm.Zaznam)
                AktualizaceKategoriefrmHeslafrmOkno()
                ' Picks the refresh that matches the current view: the expiry list reruns its
                ' handler, and in find mode the search reruns only if one was started, otherwise
                ' nothing is redrawn. In all other cases the plain view is refreshed.
                If ZobrazitZPredVyprsenim = True Then
                    tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(sender, e)
                Else
                    If ZobrazitNajit = True Then
                        If ZobrazitNajitClick = True Then
                            dlgFind.btnNajit_Click(Me, e)
                        End If
                    Else
                        AktualizaceHodnotyfrmHeslafrmOkno(True)
                    End If
                End If
                Ulozeno = False
                UlozenoZaloha = False
            End If

            ' Reset on every dialog result, so AddEdit is non-zero only while a dialog is open.
            AddEdit = 0
            frm.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds a record through dlgAddEdit with AddEdit set to 1; unlike editing, it needs no
    ''' selection and always leaves the search and expiry modes.
    ''' </summary>
    Private Sub tsmNovyZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
      tsmZaznamyNovyZ.Click, _
       tsmNovyZ.Click, tsbNovyZ.Click

        BezpecnostniLimit = Settings.LockSec

        ZobrazitZPredVyprsenim = False
        ZobrazitNajitClick = False

        Dim frm As New dlgAddEdit
        frm.Owner = Me

        AddEdit = 1

        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            cColHesla.Add(frm.Zaznam)
            AktualizaceKategoriefrmHeslafrmOkno()
            AktualizaceHodnotyfrmHeslafrmOkno(False)
            Ulozeno = False
            UlozenoZaloha = False
        End If

        AddEdit = 0
        frm.Close()
    End Sub

    ''' <summary>
    ''' Deletes the selected record after a confirmation that names its category and description.
    ''' </summary>
    Private Sub tsmVymazatZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmZaznamyVymazatZ.Click, _
        tsmVymazatZ.Click, tsbVymazatZ.Click

        BezpecnostniLimit = Settings.LockSec

        If cColHesla.Count > 0 And Polozka <> 0 Then
            If MessageBox.Show("Opravdu chcete vymazat tento záznam?" & vbCrLf & vbCrLf & _
                            cColHesla.Item(Polozka).typ & " - " & cColHesla.Item(Polozka).popis, "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                cColHesla.Remove(Polozka)
                ' Keeps the selection in range: with 5 records and Polozka 5, removal leaves 4
                ' records and Polozka becomes 4; removing the only record sets it to 0.
                If Polozka > cColHesla.Count Then
                    Polozka -= 1S
                End If
                AktualizaceKategoriefrmHeslafrmOkno()
                If ZobrazitZPredVyprsenim = True Then
                    tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(sender, e)
                Else
                    If ZobrazitNajit = True Then
                        If ZobrazitNajitClick = True Then
                            dlgFind.btnNajit_Click(Me, e)
                        End If
                    Else
                        AktualizaceHodnotyfrmHeslafrmOkno(True)
                    End If
                End If
                Ulozeno = False
                UlozenoZaloha = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected record within the same category under the first free name among "Kopie -
    ''' X", "Kopie (2) - X", "Kopie (3) - X" and so on. For "Mail" with "Kopie - Mail" and "Kopie
    ''' (2) - Mail" already present, the copy is named "Kopie (3) - Mail".
    ''' </summary>
    Private Sub tsmDuplikovatZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmZaznamyDuplikovatZ.Click, _
        tsmDuplikovatZ.Click

        BezpecnostniLimit = Settings.LockSec

        If cColHesla.Count > 0 And Polozka <> 0 Then
            Dim Popis As String = cColHesla.Item(Polozka).popis
            Dim Typ As String = cColHesla.Item(Polozka).typ
            Dim ControlZaznam As String = "Kopie - " & Popis
            Dim TypZaznam As String
            Dim PopisZaznam As String
            Dim polMax, pol As Short
            Dim ControlTrue As Boolean

            polMax = cColHesla.Count
            For pol = 1 To polMax
                PopisZaznam = cColHesla.Item(pol).popis
                TypZaznam = cColHesla.Item(pol).typ
                ' Only when the plain "Kopie - " name is already taken in this category does the
                ' numbered search run; otherwise ControlZaznam keeps that name.
                If ControlZaznam = PopisZaznam And Typ = TypZaznam Then
                    Dim NC As Short
                    Dim CT As Short

                    ' For each candidate number the whole collection is scanned, and the first
                    ' number that no record in the category uses ends the search with
                    ' ControlZaznam holding that name.
                    For NC = 2 To Short.MaxValue
                        ControlTrue = False

                        For CT = 1 To cColHesla.Count
                            PopisZaznam = cColHesla.Item(CT).popis
                            TypZaznam = cColHesla.Item(CT).typ
                            ControlZaznam = "Kopie (" & NC & ") - " & Popis

                            If ControlZaznam = PopisZaznam And Typ = TypZaznam Then
                                ControlTrue = True
                            End If
                        Next CT

                        If ControlTrue = False Then Exit For
                    Next NC

                    ' Once a free name is found, the outer scan stops.
                    Exit For
                End If
                Application.DoEvents()
            Next pol

            cConNewHeslo = New clsHesla
            With cConNewHeslo
                .Typ = cColHesla.Item(Polozka).Typ
                ' The new ID comes from Rnd's single-precision result in [0, 1) scaled by 10^18
                ' and converted to Long.
                .ID = CLng(Rnd(Rnd(CLng(1000000000000000000))) * CLng(1000000000000000000))
                .Popis = ControlZaznam
                .Stranka = cColHesla.Item(Polozka).Stranka
                .Login = cColHesla.Item(Polozka).Login
                .Password = cColHesla.Item(Polozka).Password
                .Udaj1 = cColHesla.Item(Polozka).Udaj1
                .Udaj2 = cColHesla.Item(Polozka).Udaj2
                .PlatnostDo = cColHesla.Item(Polozka).PlatnostDo
            End With

            cColHesla.Add(Zaznam)
            AktualizaceKategoriefrmHeslafrmOkno()
            If ZobrazitZPredVyprsenim = True Then
                tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(sender, e)
            Else
                If ZobrazitNajit = True Then
                    If ZobrazitNajitClick = True Then
                        dlgFind.btnNajit_Click(Me, e)
                    End If
                Else
                    AktualizaceHodnotyfrmHeslafrmOkno(True)
                End If
            End If
            Ulozeno = False
            UlozenoZaloha = False
        End If
    End Sub

#End Region

#Region "Soubor"

    ''' <summary>
    ''' With unsaved changes, Yes hands over to UlozeniSouboru with argument 1, No opens a file
    ''' without saving, and Cancel does nothing.
    ''' </summary>
    Private Sub tsmOtevrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        tsmOtevrit.Click, tsbOtevrit.Click

        BezpecnostniLimit = Settings.LockSec

        If Ulozeno = False Then
            Dim AnoNeStorno As DialogResult

            AnoNeStorno = MessageBox.Show("Obsah souboru se změnil." & vbCrLf & vbCrLf & "Chcete změny uložit?", "Password.NET", _
                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If AnoNeStorno = Windows.Forms.DialogResult.Yes Then
                UlozeniSouboru(1, "", Nothing)
            ElseIf AnoNeStorno = Windows.Forms.DialogResult.No Then
                OtevreniSouboru("")
            End If
        Else
            OtevreniSouboru("")
        End If
    End Sub

    ''' <summary>
    ''' With unsaved changes, Yes hands over to UlozeniSouboru with argument 2, No jumps to the
    ''' reset at Nove, and Cancel does nothing; with no changes the reset runs directly.
    ''' </summary>
    Private Sub tsmNovy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmNovy.Click, tsbNovy.Click

        BezpecnostniLimit = Settings.LockSec

        If Ulozeno = False Then
            Dim AnoNeStorno As DialogResult

            AnoNeStorno = MessageBox.Show("Obsah souboru se změnil." & vbCrLf & vbCrLf & "Chcete změny uložit?", "Password.NET", _
                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If AnoNeStorno = Windows.Forms.DialogResult.Yes Then
                UlozeniSouboru(2, "", Nothing)
            ElseIf AnoNeStorno = Windows.Forms.DialogResult.No Then
                GoTo Nove
            End If
        Else
Nove:
            lblStav.Text = "Hotovo"
            Me.Text = frmOknoText

            ' Clearing the file name means the next save has no current file to write to.
            cColHesla.Clear()
            pStrHeslaFileName = ""

            ' The empty document counts as saved, so it does not trigger the unsaved-changes
            ' prompt.
            Ulozeno = True
            UlozenoZaloha = True

            Polozka = 0
            ZobrazitZPredVyprsenim = False
            ZobrazitNajit = False
            ZobrazitNajitClick = False
            ' The find dialog is closed and its flags cleared, so no refresh reruns a search on
            ' the new document.
            dlgFind.Close()

            AktualizaceKategoriefrmHeslafrmOkno()
            AktualizaceHodnotyfrmHeslafrmOkno(True)
        End If
    End Sub

    Private Sub tsmUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmUlozit.Click, tsbUlozit.Click

        BezpecnostniLimit = Settings.LockSec

        ' Plain save is delegated entirely to UlozeniSouboru with argument 3.
        UlozeniSouboru(3, "", Nothing)
    End Sub

    ''' <summary>
    ''' Saves under a name from putFile, which returns "&lt;NULL&gt;" when nothing was chosen. An
    ''' extension other than .xml or .crpf also ends at Exit Sub without writing anything.
    ''' </summary>
    Private Sub tsmUlozitJako_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmUlozitJako.Click

        BezpecnostniLimit = Settings.LockSec

        Dim SoubNicKC As Boolean
        Dim SoubStr As String = putFile()
        SoubNicKC = False

        If SoubStr <> "<NULL>" Then
            ' Only a new file is deleted after a failed save; an existing one chosen as the target
            ' stays as it was.
            SoubNicKC = Not File.Exists(SoubStr)
            ' An .xml target is written unencrypted by saveXML, without a backup, and success
            ' jumps to the shared success code at Ulozeno.
            If System.IO.Path.GetExtension(SoubStr) = ".xml" Then
                If saveXML(SoubStr) = True Then
                    GoTo Ulozeno
                Else
                    GoTo ChybaUlozeni
                End If
            ElseIf System.IO.Path.GetExtension(SoubStr) = ".crpf" Then
                ' The dialog's result decides whether saving goes on; any result other than Cancel
                ' or Abort continues to the backup.
                Dim frmUkladani As New dlgUkladani
                frmUkladani.Owner = Me
                frmUkladani.ShowDialog()

                ' Cancel goes to the error path, which deletes the chosen file if it is new.
                If frmUkladani.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    GoTo ChybaUlozeni
                ElseIf frmUkladani.DialogResult = Windows.Forms.DialogResult.Abort Then
                    ' Abort shows the error but marks the document saved and leaves without
                    ' writing the file.
                    MessageBox.Show("Chyba v ukládání souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Ulozeno = True
                    UlozenoZaloha = True
                    Exit Sub
                End If
                frmUkladani.Close()


                'Zálohování
                Dim BufferZaloha As New System.IO.MemoryStream
                ' ZalohaFileName derives the backup file name from the target name and fills this
                ' variable.
                Dim ZalohaSoubor As String = ""


                ' The backup is the collection serialized to memory and encrypted with Password;
                ' on success the code skips the backup error report.
                If saveXML(BufferZaloha) = True Then
                    ZalohaFileName(ZalohaSoubor, SoubStr)

                    If objCryptRSA.EncryptRSA(BufferZaloha, ZalohaSoubor, Password, prbPrubeh) = True Then
                        If Settings.ShowTrayIcon = 1 Then
                            NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Vytvořena záloha souboru " & System.IO.Path.GetFileName(SoubStr), ToolTipIcon.Info)
                        End If
                        lblStav.Text = "Soubor zálohy byl uložen."
                        UlozenoZaloha = True
                        UlozenoZalohaCas = ZalohaCas
                        GoTo SaveFile
                    End If
                End If

' A failed backup is only reported: UlozenoZaloha becomes false, but the main file is still saved
' below.
Zaloha1:
                'Chybové hlášení zálohy
                lblStav.Text = "Chyba v ukládání zálohy souboru."
                If Settings.ShowTrayIcon = 1 Then
                    NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Chyba v ukládání zálohy souboru " & System.IO.Path.GetFileName(SoubStr), ToolTipIcon.Error)
                Else
                    MessageBox.Show("Chyba v ukládání zálohy souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                UlozenoZaloha = False
                UlozenoZalohaCas = ZalohaCas
                'Konec chybového hlášení zálohy


SaveFile:
                ' The main file is serialized into a fresh stream, since BufferZaloha was already
                ' consumed by the backup.
                Dim Buffer As New System.IO.MemoryStream

                If saveXML(Buffer) = True Then
                    If objCryptRSA.EncryptRSA(Buffer, SoubStr, Password, prbPrubeh) = True Then
Ulozeno:
                        ' Success makes the chosen file current, shows its name in the title and
                        ' marks both the document and its backup as saved.
                        pStrHeslaFileName = SoubStr
                        lblStav.Text = "Soubor byl uložen."
                        Me.Text = System.IO.Path.GetFileNameWithoutExtension(pStrHeslaFileName) & " - " + frmOknoText

                        Ulozeno = True
                        UlozenoZaloha = True
                        Exit Sub
                    End If
                End If
                ' Failure in serializing or encrypting the main file ends on the error path.
                GoTo ChybaUlozeni
            End If
        End If
        ' Reached when no file was chosen or the extension was neither .xml nor .crpf.
        Exit Sub

ChybaUlozeni:
        ' The target file is deleted only when a new name was chosen, so that a half-written file
        ' does not stay under that name. The open file keeps its name.
        If SoubNicKC = True Then
            Try
                File.Delete(SoubStr)
            Catch Exc As Exception
            End Try
            If pStrHeslaFileName = SoubStr Then pStrHeslaFileName = ""
        End If

        lblStav.Text = strChybaUlozeniSouboru
        MessageBox.Show("Chyba v ukládání souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Any error leaves the document and its backup marked unsaved.
        Ulozeno = False
        UlozenoZaloha = False
    End Sub

    ''' <summary>
    ''' Writes only an encrypted backup of the current document, named by ZalohaFileName from
    ''' pStrHeslaFileName. It reports success or failure as Save As does, with a tray balloon when
    ''' Settings.ShowTrayIcon is 1 and a message box otherwise.
    ''' </summary>
    Private Sub tsmUlozitZalohu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
       tsmUlozitZalohu.Click

        BezpecnostniLimit = Settings.LockSec

        Dim BufferZaloha As New System.IO.MemoryStream
        Dim ZalohaSoubor As String = ""

        If saveXML(BufferZaloha) = True Then
            ZalohaFileName(ZalohaSoubor, pStrHeslaFileName)

            If objCryptRSA.EncryptRSA(BufferZaloha, ZalohaSoubor, Password, prbPrubeh) = True Then
                If Settings.ShowTrayIcon = 1 Then
                    NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Vytvořena záloha souboru " & System.IO.Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Info)
                End If
                lblStav.Text = "Soubor zálohy byl uložen."
                UlozenoZaloha = True
                UlozenoZalohaCas = ZalohaCas
                Exit Sub
            End If
        End If

        lblStav.Text = "Chyba v ukládání zálohy souboru."
        If Settings.ShowTrayIcon = 1 Then
            NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Chyba v ukládání zálohy souboru " & System.IO.Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Error)
        Else
            MessageBox.Show("Chyba v ukládání zálohy souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        UlozenoZaloha = False
        UlozenoZalohaCas = ZalohaCas

    End Sub

#End Region

End Class
