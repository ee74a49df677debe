<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAktualizace
    Inherits System.Windows.Forms.Form

    'Form přepisuje metodu Dispose, aby se uklidil kontejner komponent.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Vyžadováno Návrhářem formulářů systému Windows
    Private components As System.ComponentModel.IContainer

    'POZNÁMKA: následující postup je vyžadován pro Návrháře formulářů systému Windows
    'Mohou být upraveny pomocí Návrháře formulářů systému Windows. 
    'Neupravujte je pomocí editoru zdrojového kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New System.Windows.Forms.Button
        Me.prb1 = New System.Windows.Forms.ProgressBar
        Me.lblFileSize = New System.Windows.Forms.Label
        Me.lblSoubor = New System.Windows.Forms.Label
        Me.picDownload = New System.Windows.Forms.PictureBox
        Me.lbl = New System.Windows.Forms.Label
        CType(Me.picDownload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(211, 133)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'prb1
        '
        Me.prb1.Location = New System.Drawing.Point(12, 104)
        Me.prb1.Name = "prb1"
        Me.prb1.Size = New System.Drawing.Size(272, 23)
        Me.prb1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prb1.TabIndex = 2
        '
        'lblFileSize
        '
        Me.lblFileSize.Location = New System.Drawing.Point(12, 88)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Size = New System.Drawing.Size(272, 13)
        Me.lblFileSize.TabIndex = 1
        '
        'lblSoubor
        '
        Me.lblSoubor.Location = New System.Drawing.Point(13, 75)
        Me.lblSoubor.Name = "lblSoubor"
        Me.lblSoubor.Size = New System.Drawing.Size(271, 13)
        Me.lblSoubor.TabIndex = 0
        '
        'picDownload
        '
        Me.picDownload.Image = My.Resources.Resources.download_FTP_00
        Me.picDownload.Location = New System.Drawing.Point(12, 12)
        Me.picDownload.Name = "picDownload"
        Me.picDownload.Size = New System.Drawing.Size(272, 60)
        Me.picDownload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDownload.TabIndex = 9
        Me.picDownload.TabStop = False
        Me.picDownload.Visible = False
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(13, 133)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(0, 13)
        Me.lbl.TabIndex = 3
        Me.lbl.Visible = False
        '
        'dlgAktualizace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(290, 164)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.picDownload)
        Me.Controls.Add(Me.lblSoubor)
        Me.Controls.Add(Me.lblFileSize)
        Me.Controls.Add(Me.prb1)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAktualizace"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aktualizace"
        CType(Me.picDownload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents prb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents lblSoubor As System.Windows.Forms.Label
    Friend WithEvents picDownload As System.Windows.Forms.PictureBox
    Friend WithEvents lbl As System.Windows.Forms.Label
End Class
