<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFind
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.chkPopis = New System.Windows.Forms.CheckBox
        Me.chkStranka = New System.Windows.Forms.CheckBox
        Me.chkUdaj2 = New System.Windows.Forms.CheckBox
        Me.chkUdaj1 = New System.Windows.Forms.CheckBox
        Me.chkPassword = New System.Windows.Forms.CheckBox
        Me.chkLogin = New System.Windows.Forms.CheckBox
        Me.txtNajit = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkKategorie = New System.Windows.Forms.CheckBox
        Me.btnNajit = New System.Windows.Forms.Button
        Me.chkVelikostPisma = New System.Windows.Forms.CheckBox
        Me.grbPolozkyZahrnuteDoHledani = New System.Windows.Forms.GroupBox
        Me.grbMoznostiHledani = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grbPolozkyZahrnuteDoHledani.SuspendLayout()
        Me.grbMoznostiHledani.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(286, 236)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(75, 29)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(4, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 0
        Me.Cancel_Button.Text = "Cancel"
        '
        'chkPopis
        '
        Me.chkPopis.AutoSize = True
        Me.chkPopis.Checked = True
        Me.chkPopis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPopis.Location = New System.Drawing.Point(6, 19)
        Me.chkPopis.Name = "chkPopis"
        Me.chkPopis.Size = New System.Drawing.Size(52, 17)
        Me.chkPopis.TabIndex = 0
        Me.chkPopis.Text = "&Popis"
        Me.chkPopis.UseVisualStyleBackColor = True
        '
        'chkStranka
        '
        Me.chkStranka.AutoSize = True
        Me.chkStranka.Location = New System.Drawing.Point(6, 42)
        Me.chkStranka.Name = "chkStranka"
        Me.chkStranka.Size = New System.Drawing.Size(171, 17)
        Me.chkStranka.TabIndex = 1
        Me.chkStranka.Text = "&Server/Aplikace pro přihlášení"
        Me.chkStranka.UseVisualStyleBackColor = True
        '
        'chkUdaj2
        '
        Me.chkUdaj2.AutoSize = True
        Me.chkUdaj2.Location = New System.Drawing.Point(183, 88)
        Me.chkUdaj2.Name = "chkUdaj2"
        Me.chkUdaj2.Size = New System.Drawing.Size(85, 17)
        Me.chkUdaj2.TabIndex = 6
        Me.chkUdaj2.Text = "Poznámka &2"
        Me.chkUdaj2.UseVisualStyleBackColor = True
        '
        'chkUdaj1
        '
        Me.chkUdaj1.AutoSize = True
        Me.chkUdaj1.Location = New System.Drawing.Point(6, 88)
        Me.chkUdaj1.Name = "chkUdaj1"
        Me.chkUdaj1.Size = New System.Drawing.Size(85, 17)
        Me.chkUdaj1.TabIndex = 3
        Me.chkUdaj1.Text = "Poznámka &1"
        Me.chkUdaj1.UseVisualStyleBackColor = True
        '
        'chkPassword
        '
        Me.chkPassword.AutoSize = True
        Me.chkPassword.Location = New System.Drawing.Point(183, 65)
        Me.chkPassword.Name = "chkPassword"
        Me.chkPassword.Size = New System.Drawing.Size(114, 17)
        Me.chkPassword.TabIndex = 5
        Me.chkPassword.Text = "Přihlašovací &heslo"
        Me.chkPassword.UseVisualStyleBackColor = True
        '
        'chkLogin
        '
        Me.chkLogin.AutoSize = True
        Me.chkLogin.Location = New System.Drawing.Point(6, 65)
        Me.chkLogin.Name = "chkLogin"
        Me.chkLogin.Size = New System.Drawing.Size(117, 17)
        Me.chkLogin.TabIndex = 2
        Me.chkLogin.Text = "Přihlašovací &jméno"
        Me.chkLogin.UseVisualStyleBackColor = True
        '
        'txtNajit
        '
        Me.txtNajit.Location = New System.Drawing.Point(12, 25)
        Me.txtNajit.Name = "txtNajit"
        Me.txtNajit.Size = New System.Drawing.Size(274, 20)
        Me.txtNajit.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Hledaný text:"
        '
        'chkKategorie
        '
        Me.chkKategorie.AutoSize = True
        Me.chkKategorie.Location = New System.Drawing.Point(183, 19)
        Me.chkKategorie.Name = "chkKategorie"
        Me.chkKategorie.Size = New System.Drawing.Size(71, 17)
        Me.chkKategorie.TabIndex = 4
        Me.chkKategorie.Text = "&Kategorie"
        Me.chkKategorie.UseVisualStyleBackColor = True
        '
        'btnNajit
        '
        Me.btnNajit.Location = New System.Drawing.Point(292, 22)
        Me.btnNajit.Name = "btnNajit"
        Me.btnNajit.Size = New System.Drawing.Size(67, 23)
        Me.btnNajit.TabIndex = 2
        Me.btnNajit.Text = "&Najít"
        Me.btnNajit.UseVisualStyleBackColor = True
        '
        'chkVelikostPisma
        '
        Me.chkVelikostPisma.AutoSize = True
        Me.chkVelikostPisma.Location = New System.Drawing.Point(6, 19)
        Me.chkVelikostPisma.Name = "chkVelikostPisma"
        Me.chkVelikostPisma.Size = New System.Drawing.Size(182, 17)
        Me.chkVelikostPisma.TabIndex = 0
        Me.chkVelikostPisma.Text = "R&ozlišovat malá a velká písmena"
        Me.chkVelikostPisma.UseVisualStyleBackColor = True
        '
        'grbPolozkyZahrnuteDoHledani
        '
        Me.grbPolozkyZahrnuteDoHledani.Controls.Add(Me.chkPopis)
        Me.grbPolozkyZahrnuteDoHledani.Controls.Add(Me.chkStranka)
        Me.grbPolozkyZahrnuteDoHledani.Controls.Add(Me.chkUdaj2)
        Me.grbPolozkyZahrnuteDoHledani.Controls.Add(Me.chkKategorie)
        Me.grbPolozkyZahrnuteDoHledani.Controls.Add(Me.chkUdaj1)
        Me.grbPolozkyZahrnuteDoHledani.Controls.Add(Me.chkPassword)
        Me.grbPolozkyZahrnuteDoHledani.Controls.Add(Me.chkLogin)
        Me.grbPolozkyZahrnuteDoHledani.Location = New System.Drawing.Point(12, 51)
        Me.grbPolozkyZahrnuteDoHledani.Name = "grbPolozkyZahrnuteDoHledani"
        Me.grbPolozkyZahrnuteDoHledani.Size = New System.Drawing.Size(347, 114)
        Me.grbPolozkyZahrnuteDoHledani.TabIndex = 3
        Me.grbPolozkyZahrnuteDoHledani.TabStop = False
        Me.grbPolozkyZahrnuteDoHledani.Text = "Položky zahrnuté do hledání"
        '
        'grbMoznostiHledani
        '
        Me.grbMoznostiHledani.Controls.Add(Me.chkVelikostPisma)
        Me.grbMoznostiHledani.Location = New System.Drawing.Point(12, 171)
        Me.grbMoznostiHledani.Name = "grbMoznostiHledani"
        Me.grbMoznostiHledani.Size = New System.Drawing.Size(347, 47)
        Me.grbMoznostiHledani.TabIndex = 4
        Me.grbMoznostiHledani.TabStop = False
        Me.grbMoznostiHledani.Text = "Možmosti hledání"
        '
        'dlgFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(373, 277)
        Me.Controls.Add(Me.grbMoznostiHledani)
        Me.Controls.Add(Me.grbPolozkyZahrnuteDoHledani)
        Me.Controls.Add(Me.btnNajit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNajit)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFind"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Najít"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grbPolozkyZahrnuteDoHledani.ResumeLayout(False)
        Me.grbPolozkyZahrnuteDoHledani.PerformLayout()
        Me.grbMoznostiHledani.ResumeLayout(False)
        Me.grbMoznostiHledani.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkPopis As System.Windows.Forms.CheckBox
    Friend WithEvents chkStranka As System.Windows.Forms.CheckBox
    Friend WithEvents chkUdaj2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUdaj1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPassword As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogin As System.Windows.Forms.CheckBox
    Friend WithEvents txtNajit As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkKategorie As System.Windows.Forms.CheckBox
    Friend WithEvents btnNajit As System.Windows.Forms.Button
    Friend WithEvents chkVelikostPisma As System.Windows.Forms.CheckBox
    Friend WithEvents grbPolozkyZahrnuteDoHledani As System.Windows.Forms.GroupBox
    Friend WithEvents grbMoznostiHledani As System.Windows.Forms.GroupBox

End Class
