<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgNastaveni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grbNastaveniRozhrani = New System.Windows.Forms.GroupBox
        Me.lblFloatingWindowOpacity = New System.Windows.Forms.Label
        Me.cmbFloatingWindowOpacity = New System.Windows.Forms.ComboBox
        Me.chkGeneratePasswordAutomaticaly = New System.Windows.Forms.CheckBox
        Me.chkExpandGroupsAfterOpenFile = New System.Windows.Forms.CheckBox
        Me.chkShowInTaskBar = New System.Windows.Forms.CheckBox
        Me.chkShowWindowAfterStart = New System.Windows.Forms.CheckBox
        Me.chkAlwaysClose = New System.Windows.Forms.CheckBox
        Me.grbSystemTray = New System.Windows.Forms.GroupBox
        Me.chkCloseToTray = New System.Windows.Forms.CheckBox
        Me.chkActivationAfterClick = New System.Windows.Forms.CheckBox
        Me.chkShowTray = New System.Windows.Forms.CheckBox
        Me.chkMinToTray = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnProchazet = New System.Windows.Forms.Button
        Me.txtSouborPoSpusteni = New System.Windows.Forms.TextBox
        Me.lblSouborPoSpusteni = New System.Windows.Forms.Label
        Me.btnAsociovat = New System.Windows.Forms.Button
        Me.chkCheckAssociation = New System.Windows.Forms.CheckBox
        Me.chkRunAfterStart = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtLockSec = New System.Windows.Forms.TextBox
        Me.lblShowPasswordExpirationDay = New System.Windows.Forms.Label
        Me.lblLockSec = New System.Windows.Forms.Label
        Me.chkClearClipboardOnExit = New System.Windows.Forms.CheckBox
        Me.chkClearClipboard2Min = New System.Windows.Forms.CheckBox
        Me.txtShowPasswordExpirationDay = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.chkCheckUpdate = New System.Windows.Forms.CheckBox
        Me.txtUpdateWeeks = New System.Windows.Forms.TextBox
        Me.lblUpdateWeeks = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grbNastaveniRozhrani.SuspendLayout()
        Me.grbSystemTray.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(320, 288)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(452, 260)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grbNastaveniRozhrani)
        Me.TabPage1.Controls.Add(Me.grbSystemTray)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(444, 234)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hlavní"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grbNastaveniRozhrani
        '
        Me.grbNastaveniRozhrani.Controls.Add(Me.lblFloatingWindowOpacity)
        Me.grbNastaveniRozhrani.Controls.Add(Me.cmbFloatingWindowOpacity)
        Me.grbNastaveniRozhrani.Controls.Add(Me.chkGeneratePasswordAutomaticaly)
        Me.grbNastaveniRozhrani.Controls.Add(Me.chkExpandGroupsAfterOpenFile)
        Me.grbNastaveniRozhrani.Controls.Add(Me.chkShowInTaskBar)
        Me.grbNastaveniRozhrani.Controls.Add(Me.chkShowWindowAfterStart)
        Me.grbNastaveniRozhrani.Controls.Add(Me.chkAlwaysClose)
        Me.grbNastaveniRozhrani.Location = New System.Drawing.Point(6, 6)
        Me.grbNastaveniRozhrani.Name = "grbNastaveniRozhrani"
        Me.grbNastaveniRozhrani.Size = New System.Drawing.Size(434, 154)
        Me.grbNastaveniRozhrani.TabIndex = 0
        Me.grbNastaveniRozhrani.TabStop = False
        Me.grbNastaveniRozhrani.Text = "Nastavení uživatelského rozhraní"
        '
        'lblFloatingWindowOpacity
        '
        Me.lblFloatingWindowOpacity.AutoSize = True
        Me.lblFloatingWindowOpacity.Location = New System.Drawing.Point(6, 131)
        Me.lblFloatingWindowOpacity.Name = "lblFloatingWindowOpacity"
        Me.lblFloatingWindowOpacity.Size = New System.Drawing.Size(163, 13)
        Me.lblFloatingWindowOpacity.TabIndex = 6
        Me.lblFloatingWindowOpacity.Text = "Neprůhlednost plovoucího okna:"
        '
        'cmbFloatingWindowOpacity
        '
        Me.cmbFloatingWindowOpacity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFloatingWindowOpacity.FormattingEnabled = True
        Me.cmbFloatingWindowOpacity.Items.AddRange(New Object() {"0", "20", "40", "60", "80", "100"})
        Me.cmbFloatingWindowOpacity.Location = New System.Drawing.Point(190, 128)
        Me.cmbFloatingWindowOpacity.Name = "cmbFloatingWindowOpacity"
        Me.cmbFloatingWindowOpacity.Size = New System.Drawing.Size(73, 21)
        Me.cmbFloatingWindowOpacity.TabIndex = 5
        '
        'chkGeneratePasswordAutomaticaly
        '
        Me.chkGeneratePasswordAutomaticaly.AutoSize = True
        Me.chkGeneratePasswordAutomaticaly.Location = New System.Drawing.Point(6, 111)
        Me.chkGeneratePasswordAutomaticaly.Name = "chkGeneratePasswordAutomaticaly"
        Me.chkGeneratePasswordAutomaticaly.Size = New System.Drawing.Size(246, 17)
        Me.chkGeneratePasswordAutomaticaly.TabIndex = 4
        Me.chkGeneratePasswordAutomaticaly.Text = "&Automaticky generovat heslo pro nový záznam"
        Me.chkGeneratePasswordAutomaticaly.UseVisualStyleBackColor = True
        '
        'chkExpandGroupsAfterOpenFile
        '
        Me.chkExpandGroupsAfterOpenFile.AutoSize = True
        Me.chkExpandGroupsAfterOpenFile.Location = New System.Drawing.Point(6, 88)
        Me.chkExpandGroupsAfterOpenFile.Name = "chkExpandGroupsAfterOpenFile"
        Me.chkExpandGroupsAfterOpenFile.Size = New System.Drawing.Size(207, 17)
        Me.chkExpandGroupsAfterOpenFile.TabIndex = 3
        Me.chkExpandGroupsAfterOpenFile.Text = "&Rozbalit kategorie po načtení souboru"
        Me.chkExpandGroupsAfterOpenFile.UseVisualStyleBackColor = True
        '
        'chkShowInTaskBar
        '
        Me.chkShowInTaskBar.AutoSize = True
        Me.chkShowInTaskBar.Location = New System.Drawing.Point(6, 65)
        Me.chkShowInTaskBar.Name = "chkShowInTaskBar"
        Me.chkShowInTaskBar.Size = New System.Drawing.Size(325, 17)
        Me.chkShowInTaskBar.TabIndex = 2
        Me.chkShowInTaskBar.Text = "Z&obrazit v hlavním panelu (při vypnutí se zobrazí v system tray)"
        Me.chkShowInTaskBar.UseVisualStyleBackColor = True
        '
        'chkShowWindowAfterStart
        '
        Me.chkShowWindowAfterStart.AutoSize = True
        Me.chkShowWindowAfterStart.Location = New System.Drawing.Point(6, 42)
        Me.chkShowWindowAfterStart.Name = "chkShowWindowAfterStart"
        Me.chkShowWindowAfterStart.Size = New System.Drawing.Size(145, 17)
        Me.chkShowWindowAfterStart.TabIndex = 1
        Me.chkShowWindowAfterStart.Text = "&Zobrazit okno po zapnutí"
        Me.chkShowWindowAfterStart.UseVisualStyleBackColor = True
        '
        'chkAlwaysClose
        '
        Me.chkAlwaysClose.AutoSize = True
        Me.chkAlwaysClose.Location = New System.Drawing.Point(6, 19)
        Me.chkAlwaysClose.Name = "chkAlwaysClose"
        Me.chkAlwaysClose.Size = New System.Drawing.Size(233, 17)
        Me.chkAlwaysClose.TabIndex = 0
        Me.chkAlwaysClose.Text = "&Vypnout, i když je zobrazeno plovoucí okno"
        Me.chkAlwaysClose.UseVisualStyleBackColor = True
        '
        'grbSystemTray
        '
        Me.grbSystemTray.Controls.Add(Me.chkCloseToTray)
        Me.grbSystemTray.Controls.Add(Me.chkActivationAfterClick)
        Me.grbSystemTray.Controls.Add(Me.chkShowTray)
        Me.grbSystemTray.Controls.Add(Me.chkMinToTray)
        Me.grbSystemTray.Location = New System.Drawing.Point(6, 166)
        Me.grbSystemTray.Name = "grbSystemTray"
        Me.grbSystemTray.Size = New System.Drawing.Size(434, 63)
        Me.grbSystemTray.TabIndex = 1
        Me.grbSystemTray.TabStop = False
        Me.grbSystemTray.Text = "System Tray"
        '
        'chkCloseToTray
        '
        Me.chkCloseToTray.AutoSize = True
        Me.chkCloseToTray.Location = New System.Drawing.Point(205, 42)
        Me.chkCloseToTray.Name = "chkCloseToTray"
        Me.chkCloseToTray.Size = New System.Drawing.Size(91, 17)
        Me.chkCloseToTray.TabIndex = 3
        Me.chkCloseToTray.Text = "Zavří&t do tray"
        Me.chkCloseToTray.UseVisualStyleBackColor = True
        '
        'chkActivationAfterClick
        '
        Me.chkActivationAfterClick.AutoSize = True
        Me.chkActivationAfterClick.Location = New System.Drawing.Point(205, 19)
        Me.chkActivationAfterClick.Name = "chkActivationAfterClick"
        Me.chkActivationAfterClick.Size = New System.Drawing.Size(149, 17)
        Me.chkActivationAfterClick.TabIndex = 2
        Me.chkActivationAfterClick.Text = "Vždy a&ktivovat po kliknutí"
        Me.chkActivationAfterClick.UseVisualStyleBackColor = True
        '
        'chkShowTray
        '
        Me.chkShowTray.AutoSize = True
        Me.chkShowTray.Location = New System.Drawing.Point(6, 40)
        Me.chkShowTray.Name = "chkShowTray"
        Me.chkShowTray.Size = New System.Drawing.Size(137, 17)
        Me.chkShowTray.TabIndex = 1
        Me.chkShowTray.Text = "Vž&dy zobrazit tray ikonu"
        Me.chkShowTray.UseVisualStyleBackColor = True
        '
        'chkMinToTray
        '
        Me.chkMinToTray.AutoSize = True
        Me.chkMinToTray.Location = New System.Drawing.Point(6, 19)
        Me.chkMinToTray.Name = "chkMinToTray"
        Me.chkMinToTray.Size = New System.Drawing.Size(124, 17)
        Me.chkMinToTray.TabIndex = 0
        Me.chkMinToTray.Text = "&Minimalizovat do tray"
        Me.chkMinToTray.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnProchazet)
        Me.TabPage2.Controls.Add(Me.txtSouborPoSpusteni)
        Me.TabPage2.Controls.Add(Me.lblSouborPoSpusteni)
        Me.TabPage2.Controls.Add(Me.btnAsociovat)
        Me.TabPage2.Controls.Add(Me.chkCheckAssociation)
        Me.TabPage2.Controls.Add(Me.chkRunAfterStart)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(444, 234)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Integrace ve Windows"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnProchazet
        '
        Me.btnProchazet.Location = New System.Drawing.Point(413, 43)
        Me.btnProchazet.Name = "btnProchazet"
        Me.btnProchazet.Size = New System.Drawing.Size(25, 19)
        Me.btnProchazet.TabIndex = 5
        Me.btnProchazet.Text = "..."
        Me.btnProchazet.UseVisualStyleBackColor = True
        '
        'txtSouborPoSpusteni
        '
        Me.txtSouborPoSpusteni.Location = New System.Drawing.Point(6, 42)
        Me.txtSouborPoSpusteni.Name = "txtSouborPoSpusteni"
        Me.txtSouborPoSpusteni.Size = New System.Drawing.Size(401, 20)
        Me.txtSouborPoSpusteni.TabIndex = 2
        '
        'lblSouborPoSpusteni
        '
        Me.lblSouborPoSpusteni.AutoSize = True
        Me.lblSouborPoSpusteni.Location = New System.Drawing.Point(6, 26)
        Me.lblSouborPoSpusteni.Name = "lblSouborPoSpusteni"
        Me.lblSouborPoSpusteni.Size = New System.Drawing.Size(133, 13)
        Me.lblSouborPoSpusteni.TabIndex = 1
        Me.lblSouborPoSpusteni.Text = "Soubor spuštěný po startu:"
        '
        'btnAsociovat
        '
        Me.btnAsociovat.Location = New System.Drawing.Point(286, 6)
        Me.btnAsociovat.Name = "btnAsociovat"
        Me.btnAsociovat.Size = New System.Drawing.Size(152, 21)
        Me.btnAsociovat.TabIndex = 4
        Me.btnAsociovat.Text = "Aso&ciovat s .crpf soubory"
        Me.btnAsociovat.UseVisualStyleBackColor = True
        '
        'chkCheckAssociation
        '
        Me.chkCheckAssociation.AutoSize = True
        Me.chkCheckAssociation.Location = New System.Drawing.Point(6, 68)
        Me.chkCheckAssociation.Name = "chkCheckAssociation"
        Me.chkCheckAssociation.Size = New System.Drawing.Size(294, 17)
        Me.chkCheckAssociation.TabIndex = 3
        Me.chkCheckAssociation.Text = "&Kontrolovat asoiaci s .crpf soubory po spuštění programu"
        Me.chkCheckAssociation.UseVisualStyleBackColor = True
        '
        'chkRunAfterStart
        '
        Me.chkRunAfterStart.AutoSize = True
        Me.chkRunAfterStart.Location = New System.Drawing.Point(6, 6)
        Me.chkRunAfterStart.Name = "chkRunAfterStart"
        Me.chkRunAfterStart.Size = New System.Drawing.Size(213, 17)
        Me.chkRunAfterStart.TabIndex = 0
        Me.chkRunAfterStart.Text = "&Spouštět Password.NET při zapnutí PC"
        Me.chkRunAfterStart.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtLockSec)
        Me.TabPage3.Controls.Add(Me.lblShowPasswordExpirationDay)
        Me.TabPage3.Controls.Add(Me.lblLockSec)
        Me.TabPage3.Controls.Add(Me.chkClearClipboardOnExit)
        Me.TabPage3.Controls.Add(Me.chkClearClipboard2Min)
        Me.TabPage3.Controls.Add(Me.txtShowPasswordExpirationDay)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(444, 234)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Zabezpečení"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtLockSec
        '
        Me.txtLockSec.Location = New System.Drawing.Point(6, 65)
        Me.txtLockSec.Name = "txtLockSec"
        Me.txtLockSec.Size = New System.Drawing.Size(160, 20)
        Me.txtLockSec.TabIndex = 3
        '
        'lblShowPasswordExpirationDay
        '
        Me.lblShowPasswordExpirationDay.AutoSize = True
        Me.lblShowPasswordExpirationDay.Location = New System.Drawing.Point(6, 88)
        Me.lblShowPasswordExpirationDay.Name = "lblShowPasswordExpirationDay"
        Me.lblShowPasswordExpirationDay.Size = New System.Drawing.Size(289, 13)
        Me.lblShowPasswordExpirationDay.TabIndex = 4
        Me.lblShowPasswordExpirationDay.Text = "Zobrazit upozornění na konec platnosti hesla (dnů předem):"
        '
        'lblLockSec
        '
        Me.lblLockSec.AutoSize = True
        Me.lblLockSec.Location = New System.Drawing.Point(6, 49)
        Me.lblLockSec.Name = "lblLockSec"
        Me.lblLockSec.Size = New System.Drawing.Size(232, 13)
        Me.lblLockSec.TabIndex = 2
        Me.lblLockSec.Text = "Zamknout soubor po nečinosti dlouhé (sekund):"
        '
        'chkClearClipboardOnExit
        '
        Me.chkClearClipboardOnExit.AutoSize = True
        Me.chkClearClipboardOnExit.Location = New System.Drawing.Point(6, 29)
        Me.chkClearClipboardOnExit.Name = "chkClearClipboardOnExit"
        Me.chkClearClipboardOnExit.Size = New System.Drawing.Size(224, 17)
        Me.chkClearClipboardOnExit.TabIndex = 1
        Me.chkClearClipboardOnExit.Text = "&V&ymazat schránku při ukončení programu"
        Me.chkClearClipboardOnExit.UseVisualStyleBackColor = True
        '
        'chkClearClipboard2Min
        '
        Me.chkClearClipboard2Min.AutoSize = True
        Me.chkClearClipboard2Min.Location = New System.Drawing.Point(6, 6)
        Me.chkClearClipboard2Min.Name = "chkClearClipboard2Min"
        Me.chkClearClipboard2Min.Size = New System.Drawing.Size(169, 17)
        Me.chkClearClipboard2Min.TabIndex = 0
        Me.chkClearClipboard2Min.Text = "&Vymazat schránku za 2 minuty"
        Me.chkClearClipboard2Min.UseVisualStyleBackColor = True
        '
        'txtShowPasswordExpirationDay
        '
        Me.txtShowPasswordExpirationDay.Location = New System.Drawing.Point(6, 104)
        Me.txtShowPasswordExpirationDay.Name = "txtShowPasswordExpirationDay"
        Me.txtShowPasswordExpirationDay.Size = New System.Drawing.Size(160, 20)
        Me.txtShowPasswordExpirationDay.TabIndex = 5
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkCheckUpdate)
        Me.TabPage4.Controls.Add(Me.txtUpdateWeeks)
        Me.TabPage4.Controls.Add(Me.lblUpdateWeeks)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(444, 234)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Aktualizace"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkCheckUpdate
        '
        Me.chkCheckUpdate.AutoSize = True
        Me.chkCheckUpdate.Location = New System.Drawing.Point(6, 6)
        Me.chkCheckUpdate.Name = "chkCheckUpdate"
        Me.chkCheckUpdate.Size = New System.Drawing.Size(249, 17)
        Me.chkCheckUpdate.TabIndex = 0
        Me.chkCheckUpdate.Text = "&Kontrolovat a stahovat aktualizace při spuštění"
        Me.chkCheckUpdate.UseVisualStyleBackColor = True
        '
        'txtUpdateWeeks
        '
        Me.txtUpdateWeeks.Location = New System.Drawing.Point(6, 42)
        Me.txtUpdateWeeks.Name = "txtUpdateWeeks"
        Me.txtUpdateWeeks.Size = New System.Drawing.Size(160, 20)
        Me.txtUpdateWeeks.TabIndex = 2
        '
        'lblUpdateWeeks
        '
        Me.lblUpdateWeeks.AutoSize = True
        Me.lblUpdateWeeks.Location = New System.Drawing.Point(6, 26)
        Me.lblUpdateWeeks.Name = "lblUpdateWeeks"
        Me.lblUpdateWeeks.Size = New System.Drawing.Size(158, 13)
        Me.lblUpdateWeeks.TabIndex = 1
        Me.lblUpdateWeeks.Text = "Aktualizovat program po (týdny):"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'dlgNastaveni
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(478, 329)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgNastaveni"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grbNastaveniRozhrani.ResumeLayout(False)
        Me.grbNastaveniRozhrani.PerformLayout()
        Me.grbSystemTray.ResumeLayout(False)
        Me.grbSystemTray.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents grbNastaveniRozhrani As System.Windows.Forms.GroupBox
    Friend WithEvents chkExpandGroupsAfterOpenFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowInTaskBar As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowWindowAfterStart As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlwaysClose As System.Windows.Forms.CheckBox
    Friend WithEvents grbSystemTray As System.Windows.Forms.GroupBox
    Friend WithEvents chkCloseToTray As System.Windows.Forms.CheckBox
    Friend WithEvents chkActivationAfterClick As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTray As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinToTray As System.Windows.Forms.CheckBox
    Friend WithEvents btnProchazet As System.Windows.Forms.Button
    Friend WithEvents txtSouborPoSpusteni As System.Windows.Forms.TextBox
    Friend WithEvents lblSouborPoSpusteni As System.Windows.Forms.Label
    Friend WithEvents btnAsociovat As System.Windows.Forms.Button
    Friend WithEvents chkCheckAssociation As System.Windows.Forms.CheckBox
    Friend WithEvents chkRunAfterStart As System.Windows.Forms.CheckBox
    Friend WithEvents chkGeneratePasswordAutomaticaly As System.Windows.Forms.CheckBox
    Friend WithEvents chkClearClipboardOnExit As System.Windows.Forms.CheckBox
    Friend WithEvents chkClearClipboard2Min As System.Windows.Forms.CheckBox
    Friend WithEvents lblLockSec As System.Windows.Forms.Label
    Friend WithEvents lblUpdateWeeks As System.Windows.Forms.Label
    Friend WithEvents lblShowPasswordExpirationDay As System.Windows.Forms.Label
    Friend WithEvents txtUpdateWeeks As System.Windows.Forms.TextBox
    Friend WithEvents chkCheckUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtLockSec As System.Windows.Forms.TextBox
    Friend WithEvents txtShowPasswordExpirationDay As System.Windows.Forms.TextBox
    Friend WithEvents lblFloatingWindowOpacity As System.Windows.Forms.Label
    Friend WithEvents cmbFloatingWindowOpacity As System.Windows.Forms.ComboBox

End Class
