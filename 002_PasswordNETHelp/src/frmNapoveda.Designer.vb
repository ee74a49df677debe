<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNapoveda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNapoveda))
        Me.wbrNapoveda = New System.Windows.Forms.WebBrowser
        Me.btnGoForward = New System.Windows.Forms.Button
        Me.btnGoHome = New System.Windows.Forms.Button
        Me.btnGoBack = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnSoubory = New System.Windows.Forms.Button
        Me.btnZaznamy = New System.Windows.Forms.Button
        Me.btnPokynyKVytvareniHesel = New System.Windows.Forms.Button
        Me.btnDarovani = New System.Windows.Forms.Button
        Me.btnNajitiHesla = New System.Windows.Forms.Button
        Me.btnHledat = New System.Windows.Forms.Button
        Me.txtHledat = New System.Windows.Forms.TextBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wbrNapoveda
        '
        Me.wbrNapoveda.Location = New System.Drawing.Point(0, 100)
        Me.wbrNapoveda.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrNapoveda.Name = "wbrNapoveda"
        Me.wbrNapoveda.Size = New System.Drawing.Size(700, 471)
        Me.wbrNapoveda.TabIndex = 0
        '
        'btnGoForward
        '
        Me.btnGoForward.AutoSize = True
        Me.btnGoForward.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnGoForward.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnGoForward.FlatAppearance.BorderSize = 0
        Me.btnGoForward.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnGoForward.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnGoForward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGoForward.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGoForward.Image = My.Resources.Resources.Forward
        Me.btnGoForward.Location = New System.Drawing.Point(142, 54)
        Me.btnGoForward.Name = "btnGoForward"
        Me.btnGoForward.Size = New System.Drawing.Size(40, 40)
        Me.btnGoForward.TabIndex = 3
        Me.btnGoForward.UseVisualStyleBackColor = False
        '
        'btnGoHome
        '
        Me.btnGoHome.AutoSize = True
        Me.btnGoHome.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnGoHome.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnGoHome.FlatAppearance.BorderSize = 0
        Me.btnGoHome.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnGoHome.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnGoHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGoHome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGoHome.Image = My.Resources.Resources.Home
        Me.btnGoHome.Location = New System.Drawing.Point(98, 54)
        Me.btnGoHome.Name = "btnGoHome"
        Me.btnGoHome.Size = New System.Drawing.Size(40, 40)
        Me.btnGoHome.TabIndex = 2
        Me.btnGoHome.UseVisualStyleBackColor = False
        '
        'btnGoBack
        '
        Me.btnGoBack.AutoSize = True
        Me.btnGoBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnGoBack.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnGoBack.FlatAppearance.BorderSize = 0
        Me.btnGoBack.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnGoBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnGoBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGoBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnGoBack.Image = My.Resources.Resources.Back
        Me.btnGoBack.Location = New System.Drawing.Point(54, 54)
        Me.btnGoBack.Name = "btnGoBack"
        Me.btnGoBack.Size = New System.Drawing.Size(40, 40)
        Me.btnGoBack.TabIndex = 1
        Me.btnGoBack.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Password_Help
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(700, 100)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'btnSoubory
        '
        Me.btnSoubory.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnSoubory.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnSoubory.FlatAppearance.BorderSize = 0
        Me.btnSoubory.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnSoubory.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnSoubory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSoubory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSoubory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSoubory.Location = New System.Drawing.Point(295, 54)
        Me.btnSoubory.Name = "btnSoubory"
        Me.btnSoubory.Size = New System.Drawing.Size(74, 38)
        Me.btnSoubory.TabIndex = 5
        Me.btnSoubory.Text = "Soubory"
        Me.btnSoubory.UseVisualStyleBackColor = False
        '
        'btnZaznamy
        '
        Me.btnZaznamy.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnZaznamy.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnZaznamy.FlatAppearance.BorderSize = 0
        Me.btnZaznamy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnZaznamy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnZaznamy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZaznamy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnZaznamy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnZaznamy.Location = New System.Drawing.Point(375, 54)
        Me.btnZaznamy.Name = "btnZaznamy"
        Me.btnZaznamy.Size = New System.Drawing.Size(74, 38)
        Me.btnZaznamy.TabIndex = 6
        Me.btnZaznamy.Text = "Záznamy, kategorie"
        Me.btnZaznamy.UseVisualStyleBackColor = False
        '
        'btnPokynyKVytvareniHesel
        '
        Me.btnPokynyKVytvareniHesel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnPokynyKVytvareniHesel.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnPokynyKVytvareniHesel.FlatAppearance.BorderSize = 0
        Me.btnPokynyKVytvareniHesel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnPokynyKVytvareniHesel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnPokynyKVytvareniHesel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPokynyKVytvareniHesel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPokynyKVytvareniHesel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPokynyKVytvareniHesel.Location = New System.Drawing.Point(455, 54)
        Me.btnPokynyKVytvareniHesel.Name = "btnPokynyKVytvareniHesel"
        Me.btnPokynyKVytvareniHesel.Size = New System.Drawing.Size(74, 38)
        Me.btnPokynyKVytvareniHesel.TabIndex = 9
        Me.btnPokynyKVytvareniHesel.Text = "Tvorba hesel"
        Me.btnPokynyKVytvareniHesel.UseVisualStyleBackColor = False
        '
        'btnDarovani
        '
        Me.btnDarovani.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnDarovani.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnDarovani.FlatAppearance.BorderSize = 0
        Me.btnDarovani.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnDarovani.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnDarovani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDarovani.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnDarovani.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDarovani.Location = New System.Drawing.Point(535, 54)
        Me.btnDarovani.Name = "btnDarovani"
        Me.btnDarovani.Size = New System.Drawing.Size(74, 38)
        Me.btnDarovani.TabIndex = 10
        Me.btnDarovani.Text = "Darování"
        Me.btnDarovani.UseVisualStyleBackColor = False
        '
        'btnNajitiHesla
        '
        Me.btnNajitiHesla.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnNajitiHesla.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnNajitiHesla.FlatAppearance.BorderSize = 0
        Me.btnNajitiHesla.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnNajitiHesla.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnNajitiHesla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNajitiHesla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnNajitiHesla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNajitiHesla.Location = New System.Drawing.Point(615, 54)
        Me.btnNajitiHesla.Name = "btnNajitiHesla"
        Me.btnNajitiHesla.Size = New System.Drawing.Size(74, 38)
        Me.btnNajitiHesla.TabIndex = 11
        Me.btnNajitiHesla.Text = "Nalezení hesla"
        Me.btnNajitiHesla.UseVisualStyleBackColor = False
        '
        'btnHledat
        '
        Me.btnHledat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnHledat.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnHledat.FlatAppearance.BorderSize = 0
        Me.btnHledat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Moccasin
        Me.btnHledat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Orange
        Me.btnHledat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHledat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnHledat.Location = New System.Drawing.Point(615, 12)
        Me.btnHledat.Name = "btnHledat"
        Me.btnHledat.Size = New System.Drawing.Size(74, 21)
        Me.btnHledat.TabIndex = 12
        Me.btnHledat.Text = "Hledat"
        Me.btnHledat.UseVisualStyleBackColor = False
        '
        'txtHledat
        '
        Me.txtHledat.Location = New System.Drawing.Point(485, 12)
        Me.txtHledat.Name = "txtHledat"
        Me.txtHledat.Size = New System.Drawing.Size(124, 20)
        Me.txtHledat.TabIndex = 13
        '
        'frmNapoveda
        '
        Me.AcceptButton = Me.btnHledat
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 571)
        Me.Controls.Add(Me.txtHledat)
        Me.Controls.Add(Me.btnHledat)
        Me.Controls.Add(Me.btnNajitiHesla)
        Me.Controls.Add(Me.btnDarovani)
        Me.Controls.Add(Me.btnPokynyKVytvareniHesel)
        Me.Controls.Add(Me.btnZaznamy)
        Me.Controls.Add(Me.btnSoubory)
        Me.Controls.Add(Me.btnGoForward)
        Me.Controls.Add(Me.btnGoHome)
        Me.Controls.Add(Me.btnGoBack)
        Me.Controls.Add(Me.wbrNapoveda)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmNapoveda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nápověda k programu Password.NET"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents wbrNapoveda As System.Windows.Forms.WebBrowser
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnGoBack As System.Windows.Forms.Button
    Friend WithEvents btnGoHome As System.Windows.Forms.Button
    Friend WithEvents btnGoForward As System.Windows.Forms.Button
    Friend WithEvents btnSoubory As System.Windows.Forms.Button
    Friend WithEvents btnZaznamy As System.Windows.Forms.Button
    Friend WithEvents btnPokynyKVytvareniHesel As System.Windows.Forms.Button
    Friend WithEvents btnDarovani As System.Windows.Forms.Button
    Friend WithEvents btnNajitiHesla As System.Windows.Forms.Button
    Friend WithEvents btnHledat As System.Windows.Forms.Button
    Friend WithEvents txtHledat As System.Windows.Forms.TextBox
End Class
