' Edits the application's saved preferences in a tabbed dialog. Each time the dialog is shown,
' dlgNastaveni_Shown copies the Settings values into the controls. Change handlers keep dependent
' checkboxes in step, and the Validating handlers flag bad text through the shared ErrorProvider.
' OK_Button_Click reruns all four validators and refuses to save while a tab page's direct child
' still carries an error. Otherwise it writes each setting back, applies some of them at once to
' frmHesla and to the current user's Run registry key, and closes the dialog; Cancel leaves
' Settings untouched.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Win32

Public Class dlgNastaveni

    ''' <summary>
    ''' In both branches the two tray checkboxes are forced to checked, so hiding the window from
    ''' the taskbar leaves the tray icon and minimize-to-tray on and locked. Checking it again
    ''' re-enables them but also overwrites whatever the user had chosen there before.
    ''' </summary>
    Private Sub chkShowInTaskBar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowInTaskBar.CheckedChanged
        'Hlavní panel
        If chkShowInTaskBar.Checked = True Then
            chkShowTray.Checked = True
            chkShowTray.Enabled = True
            chkMinToTray.Checked = True
            chkMinToTray.Enabled = True
        Else
            chkShowTray.Checked = True
            chkShowTray.Enabled = False
            chkMinToTray.Checked = True
            chkMinToTray.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each button handler in this dialog first reloads BezpecnostniLimit from Settings.LockSec
    ''' before doing its own work.
    ''' </summary>
    Private Sub btnAsociovat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAsociovat.Click
        'Asociovat.
        BezpecnostniLimit = Settings.LockSec
        FileAssociation()
    End Sub

    Private Sub btnProchazet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProchazet.Click
        'Vyberu soubor
        BezpecnostniLimit = Settings.LockSec
        Dim soubor = getFile()
        ' getFile reports that no file was chosen with the literal "<NULL>", so the text box then
        ' keeps its previous path.
        If soubor <> "<NULL>" Then
            txtSouborPoSpusteni.Text = soubor
        End If
    End Sub

    Private Sub chkCheckUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckUpdate.CheckedChanged
        'Aktualizace.
        txtUpdateWeeks.Enabled = Not chkCheckUpdate.Checked
    End Sub

    ''' <summary>
    ''' Empty text passes both checks and clears the error. The extension comparison is
    ''' case-sensitive, so ".CRPF" is rejected. e.Cancel is never set, so focus may still leave the
    ''' box; the error only blocks saving in OK_Button_Click.
    ''' </summary>
    Private Sub txtSouborPoSpusteni_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSouborPoSpusteni.Validating
        'Integrace ve Windows.
        If Not IO.File.Exists(txtSouborPoSpusteni.Text) And Len(txtSouborPoSpusteni.Text) <> 0 Then
            ErrorProvider.SetError(txtSouborPoSpusteni, "Soubor nenalezen.")
        ElseIf Not IO.Path.GetExtension(txtSouborPoSpusteni.Text) = ".crpf" And Not IO.Path.GetExtension(txtSouborPoSpusteni.Text) = ".xml" And Len(txtSouborPoSpusteni.Text) <> 0 Then
            ErrorProvider.SetError(txtSouborPoSpusteni, "Soubor není typu .crpf nebo .xml.")
        Else
            ErrorProvider.SetError(txtSouborPoSpusteni, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Accepts only 0 to 32767, what Settings.LockSec (Int16) holds. Empty text, non-digits and
    ''' out-of-range numbers all throw and set the error.
    ''' </summary>
    Private Sub txtLockSec_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLockSec.Validating
        'Zabezpečení
        Try
            Dim LockSec As Int16 = Convert.ToUInt16(txtLockSec.Text)
            ErrorProvider.SetError(txtLockSec, Nothing)
        Catch ex As Exception
            ErrorProvider.SetError(txtLockSec, "Nesprávný formát.")
        End Try
    End Sub

    ''' <summary>
    ''' Convert.ToByte accepts 0 to 255. For example "300", "-1" or empty text throws, and the error
    ''' is set instead of cleared.
    ''' </summary>
    Private Sub txtShowPasswordExpirationDay_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtShowPasswordExpirationDay.Validating
        'Zabezpečení
        Try
            Dim ShowPasswordExpirationDay As Byte = Convert.ToByte(txtShowPasswordExpirationDay.Text)
            ErrorProvider.SetError(txtShowPasswordExpirationDay, Nothing)
        Catch ex As Exception
            ErrorProvider.SetError(txtShowPasswordExpirationDay, "Nesprávný formát.")
        End Try
    End Sub

    ''' <summary>
    ''' Same 0 to 255 rule. OK_Button_Click calls this directly, so the text is checked even while
    ''' the box is disabled.
    ''' </summary>
    Private Sub txtUpdateWeeks_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUpdateWeeks.Validating
        'Aktualizace
        Try
            Dim UpdateWeeks As Byte = Convert.ToByte(txtUpdateWeeks.Text)
            ErrorProvider.SetError(txtUpdateWeeks, Nothing)
        Catch ex As Exception
            ErrorProvider.SetError(txtUpdateWeeks, "Nesprávný formát.")
        End Try
    End Sub
    ''' <summary>
    ''' This runs on every showing, so edits discarded by Cancel are replaced with the stored values
    ''' the next time the dialog opens.
    ''' </summary>
    Private Sub dlgNastaveni_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Hlavní
        chkAlwaysClose.Checked = Settings.AlwaysClose
        chkShowWindowAfterStart.Checked = Settings.ShowWindowAfterStart
        chkShowInTaskBar.Checked = Settings.ShowInTaskBar
        chkExpandGroupsAfterOpenFile.Checked = Settings.ExpandGroupsAfterOpenFile
        chkGeneratePasswordAutomaticaly.Checked = Settings.GeneratePasswordAutomaticaly
        cmbFloatingWindowOpacity.Text = Settings.FloatingWindowOpacity
        chkMinToTray.Checked = Settings.MinToTray
        chkShowTray.Checked = Settings.ShowTrayIcon
        chkActivationAfterClick.Checked = Settings.ActivationAfterClick
        chkCloseToTray.Checked = Settings.CloseToTray
        chkRunAfterStart.Checked = Settings.RunAfterStart
        txtSouborPoSpusteni.Text = Settings.FileAfterStart
        chkCheckAssociation.Checked = Settings.CheckAssociation
        chkClearClipboard2Min.Checked = Settings.ClearClipboard2Min
        chkClearClipboardOnExit.Checked = Settings.ClearClipboardOnExit
        txtLockSec.Text = Settings.LockSec
        txtShowPasswordExpirationDay.Text = Settings.ShowPasswordExpirationDay
        chkCheckUpdate.Checked = Settings.CheckUpdate
        txtUpdateWeeks.Text = Settings.UpdateWeeks
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Uložit nastavení.
        BezpecnostniLimit = Settings.LockSec
        Dim nastavilChybu As Boolean = False

        ' Running the validators here catches fields the user never focused, whose Validating
        ' event would not otherwise have fired. The result is read back only through
        ' ErrorProvider.GetError below.
        txtSouborPoSpusteni_Validating(sender, New CancelEventArgs)
        txtLockSec_Validating(sender, New CancelEventArgs)
        txtShowPasswordExpirationDay_Validating(sender, New CancelEventArgs)
        txtUpdateWeeks_Validating(sender, New CancelEventArgs)
        For i As Byte = 0 To TabControl1.TabPages.Count - 1
            ' Only direct children of each tab page are scanned. A validated control placed inside
            ' a group box would not block saving. The children are copied first: Mono's GetError
            ' adds a control to the page for each control it is asked about.
            For Each objekt In TabControl1.TabPages(i).Controls.Cast(Of Control)().ToArray()
                If ErrorProvider.GetError(objekt) <> "" Then
                    nastavilChybu = True
                End If
            Next
        Next

        ' On any error nothing is written and the dialog stays open, so saving is all or nothing.
        If nastavilChybu = True Then
            MessageBox.Show("Neopravili jste všechny chybné údaje." & vbNewLine & vbNewLine & "Opravte všechny chyby.", "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'Hlavní
            If chkAlwaysClose.Checked = True Then
                ' Checkbox states are stored as 1 or 0. dlgNastaveni_Shown assigns them straight
                ' back to Checked, where any nonzero value becomes True.
                Settings.AlwaysClose = 1
            Else
                Settings.AlwaysClose = 0
            End If
            If chkShowWindowAfterStart.Checked = True Then
                Settings.ShowWindowAfterStart = 1
            Else
                Settings.ShowWindowAfterStart = 0
            End If
            If chkShowInTaskBar.Checked = True Then
                Settings.ShowInTaskBar = 1
                ' The new taskbar setting is applied to the open main window at once, not only
                ' saved for the next start.
                frmHesla.TopMost = True
                frmHesla.ShowInTaskbar = True
                frmHesla.TopMost = False
            Else
                Settings.ShowInTaskBar = 0
                frmHesla.TopMost = True
                frmHesla.ShowInTaskbar = False
                frmHesla.TopMost = False
            End If
            If chkExpandGroupsAfterOpenFile.Checked = True Then
                Settings.ExpandGroupsAfterOpenFile = 1
            Else
                Settings.ExpandGroupsAfterOpenFile = 0
            End If
            If chkGeneratePasswordAutomaticaly.Checked = True Then
                Settings.GeneratePasswordAutomaticaly = 1
            Else
                Settings.GeneratePasswordAutomaticaly = 0
            End If
            ' The combo text is stored as it stands; no validator checks it.
            Settings.FloatingWindowOpacity = cmbFloatingWindowOpacity.Text
            If chkMinToTray.Checked = True Then
                Settings.MinToTray = 1
            Else
                Settings.MinToTray = 0
            End If
            If chkShowTray.Checked = True Then
                Settings.ShowTrayIcon = 1
                ' The tray icon's visibility likewise changes immediately.
                frmHesla.NotifyIcon.Visible = True
            Else
                Settings.ShowTrayIcon = 0
                frmHesla.NotifyIcon.Visible = False
            End If
            If chkActivationAfterClick.Checked = True Then
                Settings.ActivationAfterClick = 1
            Else
                Settings.ActivationAfterClick = 0
            End If
            If chkCloseToTray.Checked = True Then
                Settings.CloseToTray = 1
            Else
                Settings.CloseToTray = 0
            End If
            If chkRunAfterStart.Checked = True Then
                Settings.RunAfterStart = 1
                'Spouštět po startu.
                Dim startAfterWindowsStartupKey As RegistryKey = Nothing
                ' The value is rewritten on each OK, so a changed start file replaces the old
                ' command line.
                startAfterWindowsStartupKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                Dim vstup As String
                If Len(txtSouborPoSpusteni.Text) <> 0 Then
                    ' Each path is quoted so that spaces do not split it into several arguments.
                    ' For example, with StartupPath C:\Apps and file C:\data.crpf, the stored
                    ' value is "C:\Apps\Password.NET.exe" "C:\data.crpf".
                    vstup = """" & System.Windows.Forms.Application.StartupPath & "\Password.NET.exe"" """ & txtSouborPoSpusteni.Text & """"
                Else
                    vstup = """" & System.Windows.Forms.Application.StartupPath & "\Password.NET.exe"""
                End If
                startAfterWindowsStartupKey.SetValue("Password.NET", vstup)
                startAfterWindowsStartupKey.Close()
            Else
                Settings.RunAfterStart = 0
                'Nespouštět po startu.
                Dim startAfterWindowsStartupKey As RegistryKey = Nothing
                ' CreateSubKey also opens the key where the registry (Mono's) does not have it yet.
                startAfterWindowsStartupKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
                ' Passing False makes DeleteValue do nothing, rather than throw, when the value
                ' was never registered.
                startAfterWindowsStartupKey.DeleteValue("Password.NET", False)
                startAfterWindowsStartupKey.Close()

            End If
            ' The path has already passed txtSouborPoSpusteni_Validating, or is empty, which means
            ' no start file.
            Settings.FileAfterStart = txtSouborPoSpusteni.Text
            If chkCheckAssociation.Checked = True Then
                Settings.CheckAssociation = 1
            Else
                Settings.CheckAssociation = 0
            End If
            If chkClearClipboard2Min.Checked = True Then
                Settings.ClearClipboard2Min = 1
            Else
                Settings.ClearClipboard2Min = 0
            End If
            If chkClearClipboardOnExit.Checked = True Then
                Settings.ClearClipboardOnExit = 1
            Else
                Settings.ClearClipboardOnExit = 0
            End If
            ' Relies on the validation above; the text is known to fit 0 to 32767 here.
            Settings.LockSec = txtLockSec.Text
            ' Reloaded after the save, so the new LockSec value takes effect without waiting for
            ' another button press.
            BezpecnostniLimit = Settings.LockSec
            Settings.ShowPasswordExpirationDay = txtShowPasswordExpirationDay.Text
            If chkCheckUpdate.Checked = True Then
                Settings.CheckUpdate = 1
            Else
                Settings.CheckUpdate = 0
            End If
            ' Saved even when update checking makes the box disabled, since its text was validated
            ' regardless.
            Settings.UpdateWeeks = txtUpdateWeeks.Text

            ' ShowDialog's caller receives OK only on this path, after every setting has been
            ' written.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        BezpecnostniLimit = Settings.LockSec
        ' Cancel writes nothing back to Settings, and the registry is untouched.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
