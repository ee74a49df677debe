<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAddEdit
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblPopis = New System.Windows.Forms.Label()
        Me.lblStranka = New System.Windows.Forms.Label()
        Me.lblLogin = New System.Windows.Forms.Label()
        Me.lblUdaj1 = New System.Windows.Forms.Label()
        Me.lblUdaj2 = New System.Windows.Forms.Label()
        Me.txtPopis = New System.Windows.Forms.TextBox()
        Me.txtStranka = New System.Windows.Forms.TextBox()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.txtUdaj1 = New System.Windows.Forms.TextBox()
        Me.txtUdaj2 = New System.Windows.Forms.TextBox()
        Me.lblTyp = New System.Windows.Forms.Label()
        Me.btnPridatTyp = New System.Windows.Forms.Button()
        Me.txtNovyTyp = New System.Windows.Forms.TextBox()
        Me.grpTvorbaHesla = New System.Windows.Forms.GroupBox()
        Me.chkStrongPass = New System.Windows.Forms.CheckBox()
        Me.txtCustom = New System.Windows.Forms.TextBox()
        Me.chkUCAZ = New System.Windows.Forms.CheckBox()
        Me.chkLCAZ = New System.Windows.Forms.CheckBox()
        Me.chk09 = New System.Windows.Forms.CheckBox()
        Me.chkSYM = New System.Windows.Forms.CheckBox()
        Me.chkCustom = New System.Windows.Forms.CheckBox()
        Me.cmdGenerate = New System.Windows.Forms.Button()
        Me.numLen = New System.Windows.Forms.NumericUpDown()
        Me.lblLen = New System.Windows.Forms.Label()
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnTvorbaHesla = New System.Windows.Forms.Button()
        Me.dtpPlatnostDo = New System.Windows.Forms.DateTimePicker()
        Me.lblPlatnostDo = New System.Windows.Forms.Label()
        Me.chbOmezenaPlatnost = New System.Windows.Forms.CheckBox()
        Me.trvKategorie = New System.Windows.Forms.TreeView()
        Me.cmsKategorie = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PřidatKategoriiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtKategorie = New System.Windows.Forms.TextBox()
        Me.btnProchazetStranka = New System.Windows.Forms.Button()
        Me.btnProchazetUdaj2 = New System.Windows.Forms.Button()
        Me.btnProchazetUdaj1 = New System.Windows.Forms.Button()
        Me.txtPassword = New Password.NET.PasswordControl()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpTvorbaHesla.SuspendLayout()
        CType(Me.numLen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsKategorie.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(444, 233)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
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
        Me.Cancel_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblPopis
        '
        Me.lblPopis.AutoSize = True
        Me.lblPopis.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPopis.Location = New System.Drawing.Point(156, 49)
        Me.lblPopis.Name = "lblPopis"
        Me.lblPopis.Size = New System.Drawing.Size(36, 13)
        Me.lblPopis.TabIndex = 3
        Me.lblPopis.Text = "Popis:"
        '
        'lblStranka
        '
        Me.lblStranka.AutoSize = True
        Me.lblStranka.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStranka.Location = New System.Drawing.Point(351, 49)
        Me.lblStranka.Name = "lblStranka"
        Me.lblStranka.Size = New System.Drawing.Size(155, 13)
        Me.lblStranka.TabIndex = 12
        Me.lblStranka.Text = "Server/Aplikace pro přihlášení:"
        '
        'lblLogin
        '
        Me.lblLogin.AutoSize = True
        Me.lblLogin.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLogin.Location = New System.Drawing.Point(156, 88)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(101, 13)
        Me.lblLogin.TabIndex = 5
        Me.lblLogin.Text = "Přihlašovací jméno:"
        '
        'lblUdaj1
        '
        Me.lblUdaj1.AutoSize = True
        Me.lblUdaj1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUdaj1.Location = New System.Drawing.Point(156, 127)
        Me.lblUdaj1.Name = "lblUdaj1"
        Me.lblUdaj1.Size = New System.Drawing.Size(69, 13)
        Me.lblUdaj1.TabIndex = 7
        Me.lblUdaj1.Text = "Poznámka 1:"
        '
        'lblUdaj2
        '
        Me.lblUdaj2.AutoSize = True
        Me.lblUdaj2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUdaj2.Location = New System.Drawing.Point(351, 128)
        Me.lblUdaj2.Name = "lblUdaj2"
        Me.lblUdaj2.Size = New System.Drawing.Size(69, 13)
        Me.lblUdaj2.TabIndex = 16
        Me.lblUdaj2.Text = "Poznámka 2:"
        '
        'txtPopis
        '
        Me.txtPopis.AllowDrop = True
        Me.txtPopis.Location = New System.Drawing.Point(156, 65)
        Me.txtPopis.Name = "txtPopis"
        Me.txtPopis.Size = New System.Drawing.Size(178, 20)
        Me.txtPopis.TabIndex = 4
        '
        'txtStranka
        '
        Me.txtStranka.AllowDrop = True
        Me.txtStranka.Location = New System.Drawing.Point(351, 65)
        Me.txtStranka.Name = "txtStranka"
        Me.txtStranka.Size = New System.Drawing.Size(150, 20)
        Me.txtStranka.TabIndex = 13
        '
        'txtLogin
        '
        Me.txtLogin.AllowDrop = True
        Me.txtLogin.Location = New System.Drawing.Point(156, 104)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(178, 20)
        Me.txtLogin.TabIndex = 6
        '
        'txtUdaj1
        '
        Me.txtUdaj1.AllowDrop = True
        Me.txtUdaj1.Location = New System.Drawing.Point(156, 143)
        Me.txtUdaj1.Name = "txtUdaj1"
        Me.txtUdaj1.Size = New System.Drawing.Size(147, 20)
        Me.txtUdaj1.TabIndex = 8
        '
        'txtUdaj2
        '
        Me.txtUdaj2.AllowDrop = True
        Me.txtUdaj2.Location = New System.Drawing.Point(354, 144)
        Me.txtUdaj2.Name = "txtUdaj2"
        Me.txtUdaj2.Size = New System.Drawing.Size(147, 20)
        Me.txtUdaj2.TabIndex = 17
        '
        'lblTyp
        '
        Me.lblTyp.AutoSize = True
        Me.lblTyp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTyp.Location = New System.Drawing.Point(153, 8)
        Me.lblTyp.Name = "lblTyp"
        Me.lblTyp.Size = New System.Drawing.Size(283, 13)
        Me.lblTyp.TabIndex = 1
        Me.lblTyp.Text = "Kategorie (kategorie se oddělují ""/"" např. Internet/Emaily):"
        '
        'btnPridatTyp
        '
        Me.btnPridatTyp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPridatTyp.Location = New System.Drawing.Point(498, 24)
        Me.btnPridatTyp.Name = "btnPridatTyp"
        Me.btnPridatTyp.Size = New System.Drawing.Size(91, 21)
        Me.btnPridatTyp.TabIndex = 11
        Me.btnPridatTyp.Text = "&Přidat kategorii"
        Me.btnPridatTyp.UseVisualStyleBackColor = True
        '
        'txtNovyTyp
        '
        Me.txtNovyTyp.Location = New System.Drawing.Point(351, 25)
        Me.txtNovyTyp.Name = "txtNovyTyp"
        Me.txtNovyTyp.Size = New System.Drawing.Size(141, 20)
        Me.txtNovyTyp.TabIndex = 10
        '
        'grpTvorbaHesla
        '
        Me.grpTvorbaHesla.Controls.Add(Me.chkStrongPass)
        Me.grpTvorbaHesla.Controls.Add(Me.txtCustom)
        Me.grpTvorbaHesla.Controls.Add(Me.chkUCAZ)
        Me.grpTvorbaHesla.Controls.Add(Me.chkLCAZ)
        Me.grpTvorbaHesla.Controls.Add(Me.chk09)
        Me.grpTvorbaHesla.Controls.Add(Me.chkSYM)
        Me.grpTvorbaHesla.Controls.Add(Me.chkCustom)
        Me.grpTvorbaHesla.Controls.Add(Me.cmdGenerate)
        Me.grpTvorbaHesla.Controls.Add(Me.numLen)
        Me.grpTvorbaHesla.Controls.Add(Me.lblLen)
        Me.grpTvorbaHesla.Location = New System.Drawing.Point(159, 235)
        Me.grpTvorbaHesla.Name = "grpTvorbaHesla"
        Me.grpTvorbaHesla.Size = New System.Drawing.Size(436, 118)
        Me.grpTvorbaHesla.TabIndex = 23
        Me.grpTvorbaHesla.TabStop = False
        Me.grpTvorbaHesla.Text = "Tvorba hesla"
        Me.grpTvorbaHesla.Visible = False
        '
        'chkStrongPass
        '
        Me.chkStrongPass.AutoSize = True
        Me.chkStrongPass.Checked = True
        Me.chkStrongPass.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStrongPass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkStrongPass.Location = New System.Drawing.Point(110, 93)
        Me.chkStrongPass.Name = "chkStrongPass"
        Me.chkStrongPass.Size = New System.Drawing.Size(114, 17)
        Me.chkStrongPass.TabIndex = 8
        Me.chkStrongPass.Text = "Vytv&ořit silné heslo"
        Me.chkStrongPass.UseVisualStyleBackColor = True
        '
        'txtCustom
        '
        Me.txtCustom.Location = New System.Drawing.Point(187, 63)
        Me.txtCustom.Name = "txtCustom"
        Me.txtCustom.ReadOnly = True
        Me.txtCustom.Size = New System.Drawing.Size(152, 20)
        Me.txtCustom.TabIndex = 5
        '
        'chkUCAZ
        '
        Me.chkUCAZ.Checked = True
        Me.chkUCAZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUCAZ.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkUCAZ.Location = New System.Drawing.Point(9, 19)
        Me.chkUCAZ.Name = "chkUCAZ"
        Me.chkUCAZ.Size = New System.Drawing.Size(160, 17)
        Me.chkUCAZ.TabIndex = 0
        Me.chkUCAZ.Text = "&Velká písmena (A, B, C)"
        '
        'chkLCAZ
        '
        Me.chkLCAZ.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkLCAZ.Location = New System.Drawing.Point(187, 19)
        Me.chkLCAZ.Name = "chkLCAZ"
        Me.chkLCAZ.Size = New System.Drawing.Size(160, 17)
        Me.chkLCAZ.TabIndex = 3
        Me.chkLCAZ.Text = "&Malá písmena (a, b, c)"
        '
        'chk09
        '
        Me.chk09.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk09.Location = New System.Drawing.Point(9, 41)
        Me.chk09.Name = "chk09"
        Me.chk09.Size = New System.Drawing.Size(160, 17)
        Me.chk09.TabIndex = 1
        Me.chk09.Text = "Čí&slice (1, 2, 3)"
        '
        'chkSYM
        '
        Me.chkSYM.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkSYM.Location = New System.Drawing.Point(187, 41)
        Me.chkSYM.Name = "chkSYM"
        Me.chkSYM.Size = New System.Drawing.Size(160, 17)
        Me.chkSYM.TabIndex = 4
        Me.chkSYM.Text = "S&ymboly"
        '
        'chkCustom
        '
        Me.chkCustom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkCustom.Location = New System.Drawing.Point(9, 63)
        Me.chkCustom.Name = "chkCustom"
        Me.chkCustom.Size = New System.Drawing.Size(160, 17)
        Me.chkCustom.TabIndex = 2
        Me.chkCustom.Text = "&Uživatelské znaky"
        '
        'cmdGenerate
        '
        Me.cmdGenerate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdGenerate.Location = New System.Drawing.Point(248, 88)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(174, 24)
        Me.cmdGenerate.TabIndex = 9
        Me.cmdGenerate.Text = "Vytvořit &heslo"
        '
        'numLen
        '
        Me.numLen.Location = New System.Drawing.Point(51, 91)
        Me.numLen.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numLen.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numLen.Name = "numLen"
        Me.numLen.Size = New System.Drawing.Size(50, 20)
        Me.numLen.TabIndex = 7
        Me.numLen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLen.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblLen
        '
        Me.lblLen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLen.Location = New System.Drawing.Point(6, 93)
        Me.lblLen.Name = "lblLen"
        Me.lblLen.Size = New System.Drawing.Size(48, 16)
        Me.lblLen.TabIndex = 6
        Me.lblLen.Text = "Délka:"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'btnTvorbaHesla
        '
        Me.btnTvorbaHesla.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTvorbaHesla.Image = My.Resources.Resources.imgS
        Me.btnTvorbaHesla.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnTvorbaHesla.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTvorbaHesla.Location = New System.Drawing.Point(159, 208)
        Me.btnTvorbaHesla.Name = "btnTvorbaHesla"
        Me.btnTvorbaHesla.Size = New System.Drawing.Size(436, 21)
        Me.btnTvorbaHesla.TabIndex = 22
        Me.btnTvorbaHesla.Text = "&Tvorba hesla"
        Me.btnTvorbaHesla.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTvorbaHesla.UseVisualStyleBackColor = True
        '
        'dtpPlatnostDo
        '
        Me.dtpPlatnostDo.Enabled = False
        Me.dtpPlatnostDo.Location = New System.Drawing.Point(351, 182)
        Me.dtpPlatnostDo.Name = "dtpPlatnostDo"
        Me.dtpPlatnostDo.Size = New System.Drawing.Size(178, 20)
        Me.dtpPlatnostDo.TabIndex = 21
        '
        'lblPlatnostDo
        '
        Me.lblPlatnostDo.AutoSize = True
        Me.lblPlatnostDo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPlatnostDo.Location = New System.Drawing.Point(156, 166)
        Me.lblPlatnostDo.Name = "lblPlatnostDo"
        Me.lblPlatnostDo.Size = New System.Drawing.Size(91, 13)
        Me.lblPlatnostDo.TabIndex = 19
        Me.lblPlatnostDo.Text = "Platnost hesla do:"
        '
        'chbOmezenaPlatnost
        '
        Me.chbOmezenaPlatnost.AutoSize = True
        Me.chbOmezenaPlatnost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chbOmezenaPlatnost.Location = New System.Drawing.Point(156, 185)
        Me.chbOmezenaPlatnost.Name = "chbOmezenaPlatnost"
        Me.chbOmezenaPlatnost.Size = New System.Drawing.Size(111, 17)
        Me.chbOmezenaPlatnost.TabIndex = 20
        Me.chbOmezenaPlatnost.Text = "Omezená platnost"
        Me.chbOmezenaPlatnost.UseVisualStyleBackColor = True
        '
        'trvKategorie
        '
        Me.trvKategorie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvKategorie.ContextMenuStrip = Me.cmsKategorie
        Me.trvKategorie.FullRowSelect = True
        Me.trvKategorie.HideSelection = False
        Me.trvKategorie.Location = New System.Drawing.Point(8, 8)
        Me.trvKategorie.Name = "trvKategorie"
        Me.trvKategorie.PathSeparator = "/"
        Me.trvKategorie.Size = New System.Drawing.Size(142, 263)
        Me.trvKategorie.TabIndex = 0
        '
        'cmsKategorie
        '
        Me.cmsKategorie.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PřidatKategoriiToolStripMenuItem})
        Me.cmsKategorie.Name = "cmsKategorie"
        Me.cmsKategorie.Size = New System.Drawing.Size(158, 26)
        '
        'PřidatKategoriiToolStripMenuItem
        '
        Me.PřidatKategoriiToolStripMenuItem.Image = My.Resources.Resources.imgAdd
        Me.PřidatKategoriiToolStripMenuItem.Name = "PřidatKategoriiToolStripMenuItem"
        Me.PřidatKategoriiToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.PřidatKategoriiToolStripMenuItem.Text = "&Přidat kategorii"
        '
        'txtKategorie
        '
        Me.txtKategorie.Location = New System.Drawing.Point(156, 25)
        Me.txtKategorie.Name = "txtKategorie"
        Me.txtKategorie.Size = New System.Drawing.Size(178, 20)
        Me.txtKategorie.TabIndex = 2
        '
        'btnProchazetStranka
        '
        Me.btnProchazetStranka.Location = New System.Drawing.Point(507, 65)
        Me.btnProchazetStranka.Name = "btnProchazetStranka"
        Me.btnProchazetStranka.Size = New System.Drawing.Size(25, 19)
        Me.btnProchazetStranka.TabIndex = 14
        Me.btnProchazetStranka.Text = "..."
        Me.btnProchazetStranka.UseVisualStyleBackColor = True
        '
        'btnProchazetUdaj2
        '
        Me.btnProchazetUdaj2.Location = New System.Drawing.Point(507, 145)
        Me.btnProchazetUdaj2.Name = "btnProchazetUdaj2"
        Me.btnProchazetUdaj2.Size = New System.Drawing.Size(25, 19)
        Me.btnProchazetUdaj2.TabIndex = 18
        Me.btnProchazetUdaj2.Text = "..."
        Me.btnProchazetUdaj2.UseVisualStyleBackColor = True
        '
        'btnProchazetUdaj1
        '
        Me.btnProchazetUdaj1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnProchazetUdaj1.Location = New System.Drawing.Point(309, 145)
        Me.btnProchazetUdaj1.Name = "btnProchazetUdaj1"
        Me.btnProchazetUdaj1.Size = New System.Drawing.Size(25, 19)
        Me.btnProchazetUdaj1.TabIndex = 9
        Me.btnProchazetUdaj1.Text = "..."
        Me.btnProchazetUdaj1.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.AutoSize = True
        Me.txtPassword.Location = New System.Drawing.Point(351, 89)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.SelPassword = ""
        Me.txtPassword.SetLabelText1 = "Původní heslo:"
        Me.txtPassword.SetLabelText2 = "Heslo:"
        Me.txtPassword.ShowPassword1 = False
        Me.txtPassword.Size = New System.Drawing.Size(244, 41)
        Me.txtPassword.TabIndex = 15
        '
        'dlgAddEdit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(601, 281)
        Me.Controls.Add(Me.btnProchazetUdaj1)
        Me.Controls.Add(Me.btnProchazetUdaj2)
        Me.Controls.Add(Me.btnProchazetStranka)
        Me.Controls.Add(Me.txtKategorie)
        Me.Controls.Add(Me.trvKategorie)
        Me.Controls.Add(Me.grpTvorbaHesla)
        Me.Controls.Add(Me.chbOmezenaPlatnost)
        Me.Controls.Add(Me.lblPlatnostDo)
        Me.Controls.Add(Me.dtpPlatnostDo)
        Me.Controls.Add(Me.btnTvorbaHesla)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtNovyTyp)
        Me.Controls.Add(Me.btnPridatTyp)
        Me.Controls.Add(Me.lblTyp)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.txtUdaj2)
        Me.Controls.Add(Me.txtUdaj1)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(Me.txtStranka)
        Me.Controls.Add(Me.txtPopis)
        Me.Controls.Add(Me.lblUdaj2)
        Me.Controls.Add(Me.lblUdaj1)
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.lblStranka)
        Me.Controls.Add(Me.lblPopis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(566, 306)
        Me.Name = "dlgAddEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Přidat nový záznam"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpTvorbaHesla.ResumeLayout(False)
        Me.grpTvorbaHesla.PerformLayout()
        CType(Me.numLen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsKategorie.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblPopis As System.Windows.Forms.Label
    Friend WithEvents lblStranka As System.Windows.Forms.Label
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents lblUdaj1 As System.Windows.Forms.Label
    Friend WithEvents lblUdaj2 As System.Windows.Forms.Label
    Friend WithEvents txtPopis As System.Windows.Forms.TextBox
    Friend WithEvents txtStranka As System.Windows.Forms.TextBox
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents txtUdaj1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUdaj2 As System.Windows.Forms.TextBox
    Friend WithEvents lblTyp As System.Windows.Forms.Label
    Friend WithEvents btnPridatTyp As System.Windows.Forms.Button
    Friend WithEvents txtNovyTyp As System.Windows.Forms.TextBox
    Friend WithEvents grpTvorbaHesla As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGenerate As System.Windows.Forms.Button
    Friend WithEvents numLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLen As System.Windows.Forms.Label
    Friend WithEvents txtCustom As System.Windows.Forms.TextBox
    Friend WithEvents chkUCAZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkLCAZ As System.Windows.Forms.CheckBox
    Friend WithEvents chk09 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSYM As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtPassword As Password.NET.PasswordControl
    Friend WithEvents chkStrongPass As System.Windows.Forms.CheckBox
    Friend WithEvents btnTvorbaHesla As System.Windows.Forms.Button
    Friend WithEvents chbOmezenaPlatnost As System.Windows.Forms.CheckBox
    Friend WithEvents lblPlatnostDo As System.Windows.Forms.Label
    Friend WithEvents dtpPlatnostDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents trvKategorie As System.Windows.Forms.TreeView
    Friend WithEvents txtKategorie As System.Windows.Forms.TextBox
    Friend WithEvents cmsKategorie As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PřidatKategoriiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnProchazetUdaj1 As System.Windows.Forms.Button
    Friend WithEvents btnProchazetUdaj2 As System.Windows.Forms.Button
    Friend WithEvents btnProchazetStranka As System.Windows.Forms.Button
End Class
