<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOkno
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
        Me.lblPassword = New System.Windows.Forms.Label
        Me.lblLogin = New System.Windows.Forms.Label
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.cboHodnoty = New System.Windows.Forms.ComboBox
        Me.lblUdaj2 = New System.Windows.Forms.Label
        Me.lblUdaj1 = New System.Windows.Forms.Label
        Me.btnPrejit = New System.Windows.Forms.Button
        Me.btnZaznamy = New System.Windows.Forms.Button
        Me.tmrOpacity = New System.Windows.Forms.Timer(Me.components)
        Me.cboID = New System.Windows.Forms.ComboBox
        Me.trvKategorie = New System.Windows.Forms.TreeView
        Me.cmsOkno = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmNepruhlednost = New System.Windows.Forms.ToolStripMenuItem
        Me.tsm0 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsm20 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsm40 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsm60 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsm80 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsm100 = New System.Windows.Forms.ToolStripMenuItem
        Me.lblAnalyzator = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsOkno.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPassword
        '
        Me.lblPassword.AllowDrop = True
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPassword.Location = New System.Drawing.Point(24, 13)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(34, 13)
        Me.lblPassword.TabIndex = 2
        Me.lblPassword.Text = "Heslo"
        '
        'lblLogin
        '
        Me.lblLogin.AllowDrop = True
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLogin.Location = New System.Drawing.Point(24, 0)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.Size = New System.Drawing.Size(98, 13)
        Me.lblLogin.TabIndex = 1
        Me.lblLogin.Text = "Přihlašovací jméno"
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(200, 76)
        '
        'cboHodnoty
        '
        Me.cboHodnoty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboHodnoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHodnoty.FormattingEnabled = True
        Me.cboHodnoty.Location = New System.Drawing.Point(2, 215)
        Me.cboHodnoty.Name = "cboHodnoty"
        Me.cboHodnoty.Size = New System.Drawing.Size(166, 21)
        Me.cboHodnoty.TabIndex = 8
        '
        'lblUdaj2
        '
        Me.lblUdaj2.AllowDrop = True
        Me.lblUdaj2.AutoSize = True
        Me.lblUdaj2.Location = New System.Drawing.Point(-1, 39)
        Me.lblUdaj2.Name = "lblUdaj2"
        Me.lblUdaj2.Size = New System.Drawing.Size(66, 13)
        Me.lblUdaj2.TabIndex = 4
        Me.lblUdaj2.Text = "Poznámka 2"
        '
        'lblUdaj1
        '
        Me.lblUdaj1.AutoSize = True
        Me.lblUdaj1.Location = New System.Drawing.Point(-1, 26)
        Me.lblUdaj1.Name = "lblUdaj1"
        Me.lblUdaj1.Size = New System.Drawing.Size(66, 13)
        Me.lblUdaj1.TabIndex = 3
        Me.lblUdaj1.Text = "Poznámka 1"
        '
        'btnPrejit
        '
        Me.btnPrejit.AutoSize = True
        Me.btnPrejit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrejit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrejit.Image = Global.Password.NET.My.Resources.Resources.imgPrejit
        Me.btnPrejit.Location = New System.Drawing.Point(2, 0)
        Me.btnPrejit.Name = "btnPrejit"
        Me.btnPrejit.Size = New System.Drawing.Size(18, 23)
        Me.btnPrejit.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.btnPrejit, "Přejít na přihlášení")
        Me.btnPrejit.UseVisualStyleBackColor = True
        '
        'btnZaznamy
        '
        Me.btnZaznamy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZaznamy.Image = Global.Password.NET.My.Resources.Resources.imgS
        Me.btnZaznamy.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnZaznamy.Location = New System.Drawing.Point(2, 55)
        Me.btnZaznamy.Name = "btnZaznamy"
        Me.btnZaznamy.Size = New System.Drawing.Size(167, 21)
        Me.btnZaznamy.TabIndex = 5
        Me.btnZaznamy.Text = "&Záznamy"
        Me.btnZaznamy.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnZaznamy.UseVisualStyleBackColor = True
        '
        'tmrOpacity
        '
        Me.tmrOpacity.Interval = 10
        '
        'cboID
        '
        Me.cboID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboID.FormattingEnabled = True
        Me.cboID.Location = New System.Drawing.Point(2, 215)
        Me.cboID.Name = "cboID"
        Me.cboID.Size = New System.Drawing.Size(166, 21)
        Me.cboID.TabIndex = 9
        Me.cboID.Visible = False
        '
        'trvKategorie
        '
        Me.trvKategorie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvKategorie.FullRowSelect = True
        Me.trvKategorie.HideSelection = False
        Me.trvKategorie.Location = New System.Drawing.Point(2, 88)
        Me.trvKategorie.Name = "trvKategorie"
        Me.trvKategorie.PathSeparator = "/"
        Me.trvKategorie.Size = New System.Drawing.Size(166, 121)
        Me.trvKategorie.TabIndex = 6
        '
        'cmsOkno
        '
        Me.cmsOkno.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNepruhlednost})
        Me.cmsOkno.Name = "cmsOkno"
        Me.cmsOkno.Size = New System.Drawing.Size(156, 26)
        '
        'tsmNepruhlednost
        '
        Me.tsmNepruhlednost.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsm0, Me.tsm20, Me.tsm40, Me.tsm60, Me.tsm80, Me.tsm100})
        Me.tsmNepruhlednost.Name = "tsmNepruhlednost"
        Me.tsmNepruhlednost.Size = New System.Drawing.Size(155, 22)
        Me.tsmNepruhlednost.Text = "Ne&průhlednost"
        '
        'tsm0
        '
        Me.tsm0.Name = "tsm0"
        Me.tsm0.Size = New System.Drawing.Size(114, 22)
        Me.tsm0.Text = "0%"
        '
        'tsm20
        '
        Me.tsm20.Name = "tsm20"
        Me.tsm20.Size = New System.Drawing.Size(114, 22)
        Me.tsm20.Text = "20%"
        '
        'tsm40
        '
        Me.tsm40.Name = "tsm40"
        Me.tsm40.Size = New System.Drawing.Size(114, 22)
        Me.tsm40.Text = "40%"
        '
        'tsm60
        '
        Me.tsm60.Name = "tsm60"
        Me.tsm60.Size = New System.Drawing.Size(114, 22)
        Me.tsm60.Text = "60%"
        '
        'tsm80
        '
        Me.tsm80.Name = "tsm80"
        Me.tsm80.Size = New System.Drawing.Size(114, 22)
        Me.tsm80.Text = "80%"
        '
        'tsm100
        '
        Me.tsm100.Name = "tsm100"
        Me.tsm100.Size = New System.Drawing.Size(114, 22)
        Me.tsm100.Text = "100%"
        '
        'lblAnalyzator
        '
        Me.lblAnalyzator.AllowDrop = True
        Me.lblAnalyzator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAnalyzator.Location = New System.Drawing.Point(1, 245)
        Me.lblAnalyzator.Name = "lblAnalyzator"
        Me.lblAnalyzator.Size = New System.Drawing.Size(170, 27)
        Me.lblAnalyzator.TabIndex = 11
        Me.lblAnalyzator.Text = "Server"
        '
        'frmOkno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(172, 86)
        Me.ContextMenuStrip = Me.cmsOkno
        Me.Controls.Add(Me.lblAnalyzator)
        Me.Controls.Add(Me.lblUdaj2)
        Me.Controls.Add(Me.lblUdaj1)
        Me.Controls.Add(Me.btnPrejit)
        Me.Controls.Add(Me.cboHodnoty)
        Me.Controls.Add(Me.btnZaznamy)
        Me.Controls.Add(Me.lblLogin)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.cboID)
        Me.Controls.Add(Me.trvKategorie)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(180, 110)
        Me.Name = "frmOkno"
        Me.Opacity = 0.8
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Popis"
        Me.TopMost = True
        Me.cmsOkno.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents btnZaznamy As System.Windows.Forms.Button
    Friend WithEvents cboHodnoty As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrejit As System.Windows.Forms.Button
    Friend WithEvents lblUdaj2 As System.Windows.Forms.Label
    Friend WithEvents lblUdaj1 As System.Windows.Forms.Label
    Friend WithEvents tmrOpacity As System.Windows.Forms.Timer
    Friend WithEvents cboID As System.Windows.Forms.ComboBox
    Friend WithEvents trvKategorie As System.Windows.Forms.TreeView
    Friend WithEvents cmsOkno As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmNepruhlednost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsm100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAnalyzator As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
