' Keeps the password form's commands, lock and backup in step with the open file, and moves record
' data through the clipboard. A periodic timer enables commands by file type. For .crpf files it
' also counts down a pending encrypted backup and a security limit that locks the form when it
' runs out. Locking writes any pending backup, empties the list and asks for the password again;
' if that fails, the file is closed. Two more timers poll the keyboard: after Ctrl+C the copied
' text goes to AnalyzovaniAdresy, and after Ctrl+V the selected record's password goes onto the
' clipboard until the next detected Ctrl+V or two minutes pass. All of them share LoginPassword,
' Zamknuto, Polozka and the countdown fields with the rest of the form.
Imports System
Imports Microsoft.Win32
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class frmHesla
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Orders ListView rows by the text of one subitem column using String.Compare, which is
    ''' culture-sensitive and case-sensitive. Descending order only negates the result.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements System.Collections.IComparer

        Private col As Integer
        Private order As SortOrder

        ''' <summary>
        ''' Defaults to the first column in ascending order.
        ''' </summary>
        Public Sub New()
            col = 0
            order = SortOrder.Ascending
        End Sub

        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            col = column
            Me.order = order
        End Sub

        ''' <summary>
        ''' Both arguments must be ListViewItems with at least col+1 subitems, or the cast or the
        ''' index throws. For example, in column 1 "b" against "a" gives a positive result, which
        ''' turns negative for Descending. Numbers compare as text, so "10" sorts before "9".
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim result As Integer = -1
            result = [String].Compare(CType(x, ListViewItem).SubItems(col).Text, _
                    CType(y, ListViewItem).SubItems(col).Text)
            If order = SortOrder.Descending Then result *= -1
            Return result
        End Function 'Compare

    End Class 'ListViewItemComparer
    ''' <summary>
    ''' Each tick takes one from both counters, which are shown as minutes:seconds. Commands stay
    ''' enabled only while records exist and the file is not locked.
    ''' </summary>
    Private Sub tmrBezpecnostniLimit_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrBezpecnostniLimit.Tick
        If cColHesla.Count <> 0 And Zamknuto = False Then
            tsmNotifyIconZobrazitPlujiciOkno.Enabled = True
            tsmUlozit.Enabled = True
            tsmUlozitJako.Enabled = True
            tsmTisk.Enabled = True
            tsmNahled.Enabled = True
            tsmUpravy.Enabled = True
            tsmZaznam.Enabled = True
            tsmKategorie.Enabled = True
            tsbUlozit.Enabled = True
            tsbTisk.Enabled = True
            tsbBezpecnostniLimit.Enabled = True
            tsbVymazatZ.Enabled = True
            cmsKategorie.Enabled = True
            lblBezpecnostniLimit.Visible = True
            ' Only .crpf files get backup, lock, password change and the security limit. For .xml
            ' only properties stays enabled, and a file without an extension gets none of these.
            ' The extension match is case-sensitive, so ".CRPF" falls to the last branch.
            If Path.GetExtension(pStrHeslaFileName) = ".crpf" Then
                tsmUlozitZalohu.Enabled = True
                tsmZamknout.Enabled = True
                tsbZamknout.Enabled = True
                tsmNotifyIconZamknout.Enabled = True
                tsmZmenitHeslo.Enabled = True
                tsmVlastnosti.Enabled = True

                ' The backup countdown runs only while UlozenoZaloha is False. For example, 125
                ' becomes 124, which gives Minuta 2 and Vteryna 4 and shows "2:04"; the ":0"
                ' branch pads single-digit seconds.
                If UlozenoZaloha = False Then
                    lblUlozenoZaloha.Visible = True
                    UlozenoZalohaCas -= 1
                    Dim Minuta As Byte = CByte(UlozenoZalohaCas \ 60)
                    Dim Vteryna As Byte = CByte(UlozenoZalohaCas - Minuta * 60)
                    If Vteryna < 10 Then
                        lblUlozenoZaloha.Text = "Záloha souboru bude uložena za " & CStr(Minuta) & ":0" & CStr(Vteryna)
                    Else
                        lblUlozenoZaloha.Text = "Záloha souboru bude uložena za " & CStr(Minuta) & ":" & CStr(Vteryna)
                    End If

                    ' At zero, saveXML serializes the records into memory, and EncryptRSA writes
                    ' them with Password to the path that ZalohaFileName puts into ZalohaSoubor.
                    ' On failure UlozenoZaloha stays False and the countdown restarts from
                    ' ZalohaCas, so the next attempt comes a full period later.
                    If UlozenoZalohaCas <= 0 Then
                        Dim mStream As New System.IO.MemoryStream()
                        If saveXML(mStream) = True Then
                            Dim ZalohaSoubor As String = ""
                            ZalohaFileName(ZalohaSoubor, pStrHeslaFileName)
                            If objCryptRSA.EncryptRSA(mStream, ZalohaSoubor, Password, prbPrubeh) = False Then
                                ' Goes to the shared error branch, so a failed encryption is
                                ' reported the same way as a failed serialization.
                                GoTo ChybaZalohy
                            Else
                                If Settings.ShowTrayIcon = 1 Then NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Vytvořena záloha souboru " & Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Info)
                                lblStav.Text = "Soubor zálohy byl uložen."
                                UlozenoZaloha = True
                                UlozenoZalohaCas = ZalohaCas
                            End If
                        Else
ChybaZalohy:
                            lblStav.Text = "Chyba v ukládání zálohy souboru."
                            If Settings.ShowTrayIcon = 1 Then NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Chyba v ukládání zálohy souboru " & Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Error) Else MessageBox.Show("Chyba v ukládání zálohy souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            UlozenoZaloha = False
                            UlozenoZalohaCas = ZalohaCas
                        End If
                    End If
                Else
                    lblUlozenoZaloha.Visible = False
                End If
            ElseIf Path.GetExtension(pStrHeslaFileName) = ".xml" Then
                tsmUlozitZalohu.Enabled = False
                tsmZamknout.Enabled = False
                tsbZamknout.Enabled = False
                tsmNotifyIconZamknout.Enabled = False
                tsmZmenitHeslo.Enabled = False
                tsmVlastnosti.Enabled = True
            Else
                tsmUlozitZalohu.Enabled = False
                tsmZamknout.Enabled = False
                tsbZamknout.Enabled = False
                tsmNotifyIconZamknout.Enabled = False
                tsmZmenitHeslo.Enabled = False
                tsmVlastnosti.Enabled = False
            End If
            ' For example, BezpecnostniLimit 65 shows "1:05" and then becomes 64. At 0 the label
            ' reads "0:00", the counter drops to -1 and the lock runs on that same tick.
            If Path.GetExtension(pStrHeslaFileName) = ".crpf" Then
                lblBezpecnostniLimit.ForeColor = Color.Black
                ' CByte throws if the limit is negative. The exception is swallowed and the label
                ' keeps its previous text.
                Try
                    Dim Minuta As Int16 = BezpecnostniLimit \ 60
                    Dim Vteryna As Byte = CByte(BezpecnostniLimit - Minuta * 60)
                    If Vteryna < 10 Then
                        lblBezpecnostniLimit.Text = "Bezpečnostní limit vyprší za " & CStr(Minuta) & ":0" & CStr(Vteryna)
                    Else
                        lblBezpecnostniLimit.Text = "Bezpečnostní limit vyprší za " & CStr(Minuta) & ":" & CStr(Vteryna)
                    End If
                    lblBezpecnostniLimit.ToolTipText = lblBezpecnostniLimit.Text
                Catch ex As Exception
                End Try
                BezpecnostniLimit -= 1
                ' tsmZamknout_Click disables this timer before showing its modal dialog, so no
                ' more ticks run while the form is locked.
                If BezpecnostniLimit < 0 Then
                    lblBezpecnostniLimit.Text = "Bezpečnostní limit vypršel"
                    tsmZamknout_Click(sender, e)
                End If
            ElseIf Path.GetExtension(pStrHeslaFileName) = ".xml" Then
                lblBezpecnostniLimit.ForeColor = Color.DarkRed
                lblBezpecnostniLimit.Text = "Soubory s příponou .xml nejsou chráněny bezpečnostním limitem"
            Else
                lblBezpecnostniLimit.ForeColor = Color.DarkRed
                lblBezpecnostniLimit.Text = "Neuložené soubory nejsou chráněny bezpečnostním limitem"
            End If
        Else
            ' With no records, or while locked, every command that needs data is disabled. The
            ' backup countdown is reset to ZalohaCas, so a file opened later starts a full period.
            ' tsmNotifyIconZobrazitPlujiciOkno is not changed here.
            tsmUlozit.Enabled = False
            tsmUlozitJako.Enabled = False
            tsmTisk.Enabled = False
            tsmNahled.Enabled = False
            tsmUpravy.Enabled = False
            tsmZaznam.Enabled = False
            tsmKategorie.Enabled = False
            tsbUlozit.Enabled = False
            tsbTisk.Enabled = False
            tsbBezpecnostniLimit.Enabled = False
            tsbVymazatZ.Enabled = False
            cmsKategorie.Enabled = False
            lblBezpecnostniLimit.ForeColor = Color.Black
            lblBezpecnostniLimit.Visible = False

            tsmUlozitZalohu.Enabled = False
            tsmZamknout.Enabled = False
            tsmZmenitHeslo.Enabled = False
            tsmVlastnosti.Enabled = False

            tsbZamknout.Enabled = False
            tsmNotifyIconZamknout.Enabled = False

            lblUlozenoZaloha.Visible = False
            UlozenoZalohaCas = ZalohaCas
        End If
    End Sub
    ''' <summary>
    ''' Runs from the menu, toolbar or tray command, and from the timer when the security limit
    ''' expires. The timer is stopped first so it cannot fire during the password dialog.
    ''' </summary>
    Private Sub tsmZamknout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZamknout.Click, tsmNotifyIconZamknout.Click, tsbZamknout.Click
        tmrBezpecnostniLimit.Enabled = False

        tsmNotifyIconZamknout.Enabled = False
        tsmNotifyIconZobrazitPlujiciOkno.Enabled = False

        ' A pending backup is written before the records are cleared, with the same steps and
        ' messages as the timer uses.
        If UlozenoZaloha = False Then
            Dim mStream As New System.IO.MemoryStream()
            If saveXML(mStream) = True Then
                Dim ZalohaSoubor As String = ""
                ZalohaFileName(ZalohaSoubor, pStrHeslaFileName)
                If objCryptRSA.EncryptRSA(mStream, ZalohaSoubor, Password, prbPrubeh) = False Then
                    GoTo ChybaZalohy
                Else
                    If Settings.ShowTrayIcon = 1 Then NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Vytvořena záloha souboru " & Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Info)
                    lblStav.Text = "Soubor zálohy byl uložen."
                    UlozenoZaloha = True
                    UlozenoZalohaCas = ZalohaCas
                End If
            Else
ChybaZalohy:
                lblStav.Text = "Chyba v ukládání zálohy souboru."
                If Settings.ShowTrayIcon = 1 Then NotifyIcon.ShowBalloonTip(1000, "Password.NET", "Chyba v ukládání zálohy souboru " & Path.GetFileName(pStrHeslaFileName), ToolTipIcon.Error) Else MessageBox.Show("Chyba v ukládání zálohy souboru.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
                UlozenoZaloha = False
                UlozenoZalohaCas = ZalohaCas
            End If
        End If
        ' Password is kept before the dialog. Unlocking needs an OK result and the same Password
        ' value afterwards.
        Dim posledniHeslo As String = Password
        AktualizaceHodnotyfrmHeslafrmOkno(True)
        ' Only the list view is emptied here; cColHesla keeps the records until the password check
        ' decides.
        lvwZaznamy.Items.Clear()
        Zamknuto = True
        Me.Enabled = False
        If Settings.ShowFloatingWindow = 1 Then frmOkno.Enabled = False
        Dim dlgZadejHeslo As New dlgZadejHeslo
        dlgZadejHeslo.Owner = Me
        dlgZadejHeslo.ShowDialog()
        ' Any result other than OK falls through to closing the file, with the same error message
        ' as a wrong password.
        If dlgZadejHeslo.DialogResult <> Windows.Forms.DialogResult.OK Then

        Else
            dlgZadejHeslo.Close()
            ' The security limit restarts from Settings.LockSec only after an OK result.
            BezpecnostniLimit = Settings.LockSec
            If Password = posledniHeslo Then GoTo heslo_ok
        End If
        ' On a failed unlock the records, file name and selection are dropped, and both saved
        ' flags are set to True, so no save or backup is attempted for the closed file. The timer
        ' then finds no records and disables the commands.
        lblStav.Text = "Hotovo"
        Me.Text = frmOknoText
        cColHesla.Clear()
        pStrHeslaFileName = ""
        Ulozeno = True
        UlozenoZaloha = True
        Polozka = 0

        AktualizaceKategoriefrmHeslafrmOkno()
        AktualizaceHodnotyfrmHeslafrmOkno(True)
        MessageBox.Show("Špatně zadané heslo.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
heslo_ok:

        ' Both outcomes reach this point, so the timer, tray commands and form are always
        ' re-enabled.
        tmrBezpecnostniLimit.Enabled = True

        tsmNotifyIconZamknout.Enabled = True
        tsmNotifyIconZobrazitPlujiciOkno.Enabled = True
        Zamknuto = False
        Me.Enabled = True
        If Settings.ShowFloatingWindow = 1 Then frmOkno.Enabled = True

        ' After unlocking, the earlier view is rebuilt: the list of expiring passwords, a repeat
        ' of the last search, or the full list.
        If ZobrazitZPredVyprsenim = True Then
            tsmZobrazitZaznamyPredVyprsenimPlatnostiHesla_Click(sender, e)
        ElseIf ZobrazitNajit = True Then
            If ZobrazitNajitClick = True Then dlgFind.btnNajit_Click(Me, e)
        Else
            AktualizaceHodnotyfrmHeslafrmOkno(True)
        End If
    End Sub
    Private Sub tsbBezpecnostniLimit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblBezpecnostniLimit.Click, tsbBezpecnostniLimit.Click
        BezpecnostniLimit = Settings.LockSec
    End Sub
    Private Sub tmrSend_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrSend.Tick
        Dim Nyni As DateTime = DateTime.Now
        Dim Limit As DateTime = Tick
        ' With the option set, the clipboard is cleared two minutes after Tick. For example, Tick
        ' at 10:00:00 clears it on the first tick at or after 10:02:00, and the tick ends there.
        Limit = Limit.AddSeconds(120)
        ' When this branch runs, LoginPassword goes back to 1 and the timer stops even if the
        ' password was never pasted.
        If Limit <= Nyni And Settings.ClearClipboard2Min = 1 Then
            Try
                Clipboard.Clear()
                SchrankaStav(3)
            Catch ex As Exception
                SchrankaStav(4)
            End Try
            LoginPassword = 1
            tmrSend.Enabled = False
            Exit Sub
        End If

        ' GetAsyncKeyState returns -32767 when both the down bit and the pressed-since-last-query
        ' bit are set, so only a V press reported as new counts. V is queried twice per tick to
        ' catch a press that registers between the two calls.
        If GetAsyncKeyState(VK_CONTROL) <> 0 Then
            keyPressed = GetAsyncKeyState(Asc("V"))
            If keyPressed = -32767 Then
                GoTo SendPassword
            Else
                keyPressed = GetAsyncKeyState(Asc("V"))
                If keyPressed = -32767 Then
                    GoTo SendPassword
                Else
                    Exit Sub
                End If
            End If
        Else
            Exit Sub
        End If

' LoginPassword holds the two steps. At 1, a detected Ctrl+V puts the selected record's password
' on the clipboard and moves to 2. At 2, the next one clears the clipboard, returns to 1 and stops
' the timer.
SendPassword:
        ' No password while the file is locked or once no record is chosen (a new or closed file).
        If LoginPassword = 1 And Not Zamknuto And Polozka <> 0 Then
            Application.DoEvents()
            Try
                ' Clipboard access throws when another process holds the clipboard. The error only
                ' reaches the status through SchrankaStav, and the step still advances.
                Clipboard.SetText(cColHesla.Item(CInt(Polozka)).password, TextDataFormat.Text)
                SchrankaStav(2)
            Catch ex As Exception
                SchrankaStav(6)
            End Try
            LoginPassword = 2
        ElseIf LoginPassword = 2 Then
            Application.DoEvents()
            Try
                Clipboard.Clear()
                SchrankaStav(3)
            Catch ex As Exception
                SchrankaStav(4)
            End Try
            LoginPassword = 1
            tmrSend.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Watches for Ctrl+C and passes non-empty clipboard text to AnalyzovaniAdresy. Non-text
    ''' content is ignored.
    ''' </summary>
    Private Sub tmrGetClipboard_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrGetClipboard.Tick
        Dim LoginText As String

        If GetAsyncKeyState(VK_CONTROL) <> 0 Then
            keyPressed = GetAsyncKeyState(Asc("C"))
            If keyPressed = -32767 Then
                Application.DoEvents()
                LoginText = ""
                If Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) Then
                    LoginText = Clipboard.GetText()
                    If Len(LoginText) <> 0 Then
                        AnalyzovaniAdresy(LoginText)
                    End If
                End If
                LoginText = ""
            End If
            ' This second query mirrors tmrSend_Tick. If both queries report a new press,
            ' AnalyzovaniAdresy runs twice in one tick.
            keyPressed = GetAsyncKeyState(Asc("C"))
            If keyPressed = -32767 Then
                Application.DoEvents()
                LoginText = ""
                If Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) Then
                    LoginText = Clipboard.GetText()
                    If Len(LoginText) <> 0 Then
                        AnalyzovaniAdresy(LoginText)
                    End If
                End If
            End If
        Else
            Exit Sub
        End If
    End Sub
End Class
