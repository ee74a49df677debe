' Starts and ends the main password window. On its first activation it loads the stored
' configuration into Settings and onto the controls, then builds the list columns. It opens a
' .crpf or .xml file named on the command line, shows the optional notice, tip, update and
' floating windows, checks the .crpf association and minimizes if configured. On closing it either
' hides the window to the tray, or asks to save, clears the clipboard and saves the configuration
' through mApp. The KonecProgramu flag, set around Close, tells the closing handler whether to end
' or hide.
#Region " Imports "

Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing.Printing

#End Region

Partial Public Class frmHesla
    Inherits System.Windows.Forms.Form

#Region " Událost Activated "

    ''' <summary>
    ''' The body runs only while NacteniNastaveni is False, so this startup work is done once even
    ''' though Activated fires every time the form gains focus.
    ''' </summary>
    Private Sub frmHesla_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If NacteniNastaveni = False Then

            Dim i As Integer
            Dim pstrTemp() As String
            Dim pstrStartup As String
            Dim pstrFile As String

            ' The flag is set before any dialog opens, because closing each modal dialog or
            ' message box below reactivates this form and would otherwise rerun the startup.
            NacteniNastaveni = True

            ' Everything below reads Settings, so the configuration must be loaded first.
            LoadAppConfig()

            ' Split without a delimiter splits on spaces; "150 120 100 80 100 100" gives the six
            ' stored widths in column order. A missing or non-numeric entry throws and falls to
            ' the Catch.
            Dim pvarListView As Object = Split(Settings.ListView)

            Try
                With lvwZaznamy.Columns
                    i = CInt(pvarListView(0))
                    .Add("Popis", i, HorizontalAlignment.Left)
                    i = CInt(pvarListView(1))
                    .Add("Server/Aplikace pro přihlášení", i, HorizontalAlignment.Left)
                    i = CInt(pvarListView(2))
                    .Add("Přihlašovací jméno", i, HorizontalAlignment.Left)
                    i = CInt(pvarListView(3))
                    .Add("Heslo", i, HorizontalAlignment.Left)
                    i = CInt(pvarListView(4))
                    .Add("Poznámka 1", i, HorizontalAlignment.Left)
                    i = CInt(pvarListView(5))
                    .Add("Poznámka 2", i, HorizontalAlignment.Left)

                    ' The expiry column has a fixed width of 100 and no entry in the stored list.
                    .Add("Platnost hesla do", 100, HorizontalAlignment.Left)
                End With
            Catch ex As Exception
                MessageBox.Show("Chyba v nastavení aplikace." & vbCr & vbLf & vbCr & vbLf & "Kód chyby: ELVC02" & vbCr & vbLf & "Popis chyby: " & ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Stop)

                With lvwZaznamy.Columns
                    ' Clearing is needed because the failure may come after some columns were
                    ' already added, which would otherwise appear twice.
                    .Clear()
                    .Add("Popis", 100, HorizontalAlignment.Left)
                    .Add("Server/Aplikace pro přihlášení", 100, HorizontalAlignment.Left)
                    .Add("Přihlašovací jméno", 100, HorizontalAlignment.Left)
                    .Add("Heslo", 100, HorizontalAlignment.Left)
                    .Add("Poznámka 1", 100, HorizontalAlignment.Left)
                    .Add("Poznámka 2", 100, HorizontalAlignment.Left)

                    .Add("Platnost hesla do", 100, HorizontalAlignment.Left)
                End With
            End Try

            Try
                ' A non-numeric value or a distance the SplitContainer rejects throws, so the
                ' designer distance stays in effect.
                SplitContainer.SplitterDistance = CInt(Settings.SplitterDistance)
            Catch ex As Exception
                MessageBox.Show("Chyba v nastavení aplikace." & vbCr & vbLf & vbCr & vbLf & "Kód chyby: ESDT02" & vbCr & vbLf & "Popis chyby: " & ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            ' A new PrinterSettings refers to the default printer, so the tooltip names that
            ' printer.
            Dim pPrinterSettings As New PrinterSettings

            tsbTisk.ToolTipText = "Tisk (" & pPrinterSettings.PrinterName & ")"

            Me.Text = frmOknoText
            'Párování z příkazové řádky
            ' Every argument quoted, as Windows starts the program through the .crpf association;
            ' Mono's Environment.CommandLine quotes only arguments with spaces.
            pstrStartup = """" & Join(Environment.GetCommandLineArgs(), """ """) & """"
            pstrFile = ""

            If Len(pstrStartup) Then

                ' The arguments were joined with quote-space-quote and wrapped in quotes, so
                ' splitting on quote-space gives one argument per item. For example, `"C:\p.exe"
                ' "C:\a b.crpf"` gives `"C:\p.exe` and `"C:\a b.crpf"`, and the quotes are then
                ' removed.
                pstrTemp = Split(pstrStartup, """ ")
                For i = 0 To pstrTemp.Length - 1

                    pstrTemp(i) = Replace(pstrTemp(i), """", "")

                    ' When several arguments match, the last one wins. If none match, pstrFile
                    ' stays empty and File.Exists returns False.
                    If Path.GetExtension(pstrTemp(i)) = ".crpf" _
                    Or Path.GetExtension(pstrTemp(i)) = ".xml" Then
                        pstrFile = pstrTemp(i)
                    End If

                    Application.DoEvents()
                Next

                If File.Exists(pstrFile) Then
                    Me.Show()
                    pStrHeslaFileName = pstrFile
                    ' OtevreniLoad is True only for the duration of this OtevreniSouboru call.
                    OtevreniLoad = True
                    OtevreniSouboru(pstrFile)
                    OtevreniLoad = False
                    Me.TopMost = False
                End If

            End If

            Me.Show()

            If Settings.ShowNotice = 1 Then
                Dim frmD As New dlgUpozorneni

                frmD.Owner = Me
                frmD.ShowDialog()
                frmD.Close()
            End If

            If Settings.ShowTip = 1 Then
                Dim frmD As New dlgTipOfTheDay

                frmD.Owner = Me
                frmD.ShowDialog()
                frmD.Close()
            End If

            Dim pDate As New DateTime

            ' The next due date is UpdateWeek plus seven days per UpdateWeeks, so with UpdateWeeks
            ' 2 it is 14 days later. Because of the Or, CheckUpdate = 1 opens the update dialog at
            ' every start.
            pDate = Settings.UpdateWeek
            pDate = pDate.AddDays(7 * Settings.UpdateWeeks)

            If Settings.CheckUpdate = 1 Or pDate <= Date.Now.Date Then
                Dim pFrmD As New dlgAktualizace

                pFrmD.Owner = Me
                pFrmD.ShowDialog()
                pFrmD.Close()
            End If

            If Settings.ShowFloatingWindow = 1 Then
                'Je potřeba mít vykreslen handler, takže to je napsané takto.

                OknoShow = True
                ' OknoShow is True only while this Show call runs.
                My.Forms.frmOkno.Show()
                OknoShow = False

                ' Both menu items mirror ShowFloatingWindow, in the main menu and the tray menu.
                tsmZobrazitPlujiciOkno.Checked = True
                tsmNotifyIconZobrazitPlujiciOkno.Checked = True
            Else
                tsmZobrazitPlujiciOkno.Checked = False
                tsmNotifyIconZobrazitPlujiciOkno.Checked = False
            End If

            ' Nastaví asociaci.
            If Settings.CheckAssociation = 1 Then
                Dim pkRegKey As RegistryKey

                ' Otevře klíč.
                pkRegKey = Registry.ClassesRoot.OpenSubKey(".crpf\shell\open\command")

                Try
                    ' Or evaluates both sides, so a missing key makes GetValue throw and the Catch
                    ' asks the same question. A missing key and a differing command therefore both
                    ' lead to the prompt. The expected value is the quoted exe path followed by
                    ' "%1".
                    If pkRegKey Is Nothing Or pkRegKey.GetValue("", "") <> """" & Application.StartupPath & "\Password.NET.exe"" ""%1""" Then
                        Dim pRslt As DialogResult
                        pRslt = MessageBox.Show("Není nastavena asociace s .crpf soubory." & vbCr & vbLf & vbCr & vbLf & "Chcete provést asociaci?", "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If pRslt = Windows.Forms.DialogResult.Yes Then
                            FileAssociation()
                        End If
                    End If
                Catch ex As Exception
                    Dim pRslt As DialogResult
                    pRslt = MessageBox.Show("Není nastavena asociace s .crpf soubory." & vbCr & vbLf & vbCr & vbLf & "Chcete provést asociaci?", "Password.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If pRslt = Windows.Forms.DialogResult.Yes Then
                        FileAssociation()
                    End If
                End Try
                ' The key is closed on both the normal path and the Catch path.
                If pkRegKey IsNot Nothing Then pkRegKey.Close()
            End If

            ' Zmenši, pokud je nastaveno.
            If Settings.ShowWindowAfterStart = 0 Then
                'It's not Me.Visible = False, in case that form is minimized to tray and then user wants to run 
                'a new instance. In that case Form_Load event is raised and if this option is chosen, form should 
                'be minimized only and not shown. This is shown when setting parameter "MinimizeToTray" to True.

                Me.WindowState = FormWindowState.Minimized

                If Settings.MinToTray = 1 Then
                    ' With MinToTray the minimized window also leaves the taskbar and is reached
                    ' through the tray menu.
                    Me.ShowInTaskbar = False
                End If
            End If
        End If
    End Sub

#End Region

#Region " Okno a konec "

    ''' <summary>
    ''' Set by Konec (menu and tray), so that closing ends the program instead of hiding it.
    ''' </summary>
    Private KonecProgramu As Boolean

    ''' <summary>
    ''' This handles both Move and Resize. Bounds are stored only in the Normal state, so minimized
    ''' or maximized bounds never overwrite them; LoadAppConfig reads them back with SetBounds.
    ''' </summary>
    Private Sub frmHesla_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move, Me.Resize
        ' ScreenPos keeps "left top width height", as frmOkno keeps FloatingWindowPos.
        If WindowState = FormWindowState.Normal Then
            Settings.ScreenPos = Left & " " & Top & " " & Width & " " & Height
        ElseIf WindowState = FormWindowState.Minimized And Settings.MinToTray = 1 Then
            ShowInTaskbar = False
        End If
    End Sub

    Private Sub tsmKonec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmKonec.Click, tsmNotifyIconKonec.Click
        ' KonecProgramu is True only during Close, so FormClosing skips hiding. It is reset
        ' afterwards, so if the closing is cancelled at the save prompt, a later window close
        ' hides again.
        KonecProgramu = True
        Close()
        KonecProgramu = False
    End Sub

    Private Sub tsmNotifyIconZobrazitOknoProgramu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNotifyIconZobrazitOknoProgramu.Click
        ' Showing from the tray resets BezpecnostniLimit to LockSec, as LoadAppConfig does.
        BezpecnostniLimit = Settings.LockSec
        Show()
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        ' This undoes the taskbar hiding that MinToTray applied when the window was minimized.
        ShowInTaskbar = (Settings.ShowInTaskBar = 1)
        Activate()
    End Sub

    Private Sub frmHesla_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window only hides it to the tray when CloseToTray is set, and while the
        ' floating window is shown unless AlwaysClose is set.
        If Not KonecProgramu And e.CloseReason = CloseReason.UserClosing Then
            ' Only user closes not started from Konec can turn into hiding; Windows shutdown or a
            ' program exit go on to the save prompt.
            If Settings.CloseToTray = 1 Or (Settings.ShowFloatingWindow = 1 And Settings.AlwaysClose = 0) Then
                e.Cancel = True
                Hide()
                Exit Sub
            End If
        End If

        ' Ulozeno False means unsaved changes. Yes saves, No closes without saving, and Cancel
        ' keeps the window open.
        If Ulozeno = False Then
            Select Case MessageBox.Show("Obsah souboru se změnil." & vbNewLine & vbNewLine & "Chcete změny uložit?", "Password.NET", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    ' Mode 5 cancels the closing when the save fails.
                    UlozeniSouboru(5, "", e)
                    If e.Cancel Then Exit Sub
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        If Settings.ClearClipboardOnExit = 1 Then
            Try
                ' Clipboard.Clear throws when another process holds the clipboard; the error is
                ' ignored so closing continues.
                Clipboard.Clear()
            Catch ex As Exception
            End Try
        End If

        ' The configuration is written on every close that is not turned into hiding, including
        ' one ended by Windows shutdown.
        mApp.Save()
        ' Hidden before the program ends, so that its finalizer leaves no icon to the tray.
        NotifyIcon.Visible = False
    End Sub

#End Region

#Region " Načtení nastavení "

    ''' <summary>
    ''' Copies every stored item into Settings as its string value, then applies the display options
    ''' to the menus, list, tray icon and window bounds.
    ''' </summary>
    Private Sub LoadAppConfig()
        ' A new AppConfig is created and loaded on each call, replacing any earlier mApp.
        mApp = New ReadySolution.AppConfig
        mApp.Load()

        With mApp.ConfigItems
            Settings.ScreenPos = .Item("ScreenPos").Value
            Settings.FloatingWindowPos = .Item("FloatingWindowPos").Value
            Settings.AlwaysClose = .Item("AlwaysClose").Value
            Settings.ShowWindowAfterStart = .Item("ShowWindowAfterStart").Value
            Settings.ShowInTaskBar = .Item("ShowInTaskBar").Value
            Settings.ExpandGroupsAfterOpenFile = .Item("ExpandGroupsAfterOpenFile").Value
            Settings.GeneratePasswordAutomaticaly = .Item("GeneratePasswordAutomaticaly").Value
            Settings.MinToTray = .Item("MinToTray").Value
            Settings.ShowTrayIcon = .Item("ShowTrayIcon").Value
            Settings.ActivationAfterClick = .Item("ActivationAfterClick").Value
            Settings.CloseToTray = .Item("CloseToTray").Value
            Settings.RunAfterStart = .Item("RunAfterStart").Value
            Settings.FileAfterStart = .Item("FileAfterStart").Value
            Settings.CheckAssociation = .Item("CheckAssociation").Value
            Settings.ClearClipboard2Min = .Item("ClearClipboard2Min").Value
            Settings.ClearClipboardOnExit = .Item("ClearClipboardOnExit").Value
            Settings.LockSec = .Item("LockSec").Value
            Settings.ShowPasswordExpirationDay = .Item("ShowPasswordExpirationDay").Value
            Settings.CheckUpdate = .Item("CheckUpdate").Value
            Settings.UpdateWeeks = .Item("UpdateWeeks").Value
            Settings.UpdateWeek = .Item("UpdateWeek").Value
            Settings.ShowFloatingWindow = .Item("ShowFloatingWindow").Value
            Settings.FloatingWindowOpacity = .Item("FloatingWindowOpacity").Value
            Settings.ListView = .Item("ListView").Value
            Settings.SplitterDistance = .Item("SplitterDistance").Value
            Settings.ShowNotice = .Item("ShowNotice").Value
            Settings.ShowTip = .Item("ShowTip").Value
            Settings.ShowPassword = .Item("ShowPassword").Value

            ' Each toolbar and status bar is shown only when its stored value is exactly "1", and
            ' its menu check follows the same value.
            tsmNastrojovaLista.Checked = (.Item("ShowToolStrip").Value = "1")
            tlsNabidka.Visible = tsmNastrojovaLista.Checked
            tsmStavovyRadek.Checked = (.Item("ShowStatusStrip").Value = "1")
            stsNabidka.Visible = tsmStavovyRadek.Checked
        End With

        ' ShowDetails is read straight from mApp and not kept in Settings. Both detail menu items
        ' mirror the resulting view.
        If mApp.ConfigItems("ShowDetails").Value = "1" Then
            lvwZaznamy.View = View.Details
        Else
            lvwZaznamy.View = View.LargeIcon
        End If
        tsmZobrazitDetaily.Checked = (lvwZaznamy.View = View.Details)
        tsmZaznamyZobrazitDetaily.Checked = tsmZobrazitDetaily.Checked

        ' The menu, record-menu and toolbar password toggles all start from ShowPassword.
        tsmZobrazitHesla.Checked = (Settings.ShowPassword = 1)
        tsmZaznamyZobrazitHesla.Checked = tsmZobrazitHesla.Checked
        tsbZobrazitHesla.Checked = tsmZobrazitHesla.Checked

        NotifyIcon.Visible = (Settings.ShowTrayIcon = 1)
        ShowInTaskbar = (Settings.ShowInTaskBar = 1)

        ' ScreenPos holds "left top width height", as FloatingWindowPos does for frmOkno.
        Dim Atributy() As String = Split(Settings.ScreenPos, " ")
        ' SetBounds converts the four strings to integers, so "100 50 800 600" places the window
        ' at 100,50 with size 800x600. Fewer than four values or non-numeric text throws, and
        ' nothing here catches it.
        SetBounds(Atributy(0), Atributy(1), Atributy(2), Atributy(3))

        ' BezpecnostniLimit starts at LockSec.
        BezpecnostniLimit = Settings.LockSec
    End Sub

#End Region

End Class
