<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgUpozorneni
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
        Me.OK_Button = New System.Windows.Forms.Button
        Me.txtNotice = New System.Windows.Forms.TextBox
        Me.chbShowNotice = New System.Windows.Forms.CheckBox
        Me.picInformation = New System.Windows.Forms.PictureBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(290, 103)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(73, 29)
        Me.TableLayoutPanel1.TabIndex = 2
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
        'txtNotice
        '
        Me.txtNotice.Location = New System.Drawing.Point(66, 12)
        Me.txtNotice.Multiline = True
        Me.txtNotice.Name = "txtNotice"
        Me.txtNotice.ReadOnly = True
        Me.txtNotice.Size = New System.Drawing.Size(296, 64)
        Me.txtNotice.TabIndex = 0
        Me.txtNotice.TabStop = False
        Me.txtNotice.Text = "Doporučujeme před každým opuštěním počítače uložit soubor s příponou .crpf a zamkn" & _
            "out (Soubor - Zamknout)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Doporučujeme také pravidelně zál" & _
            "ohovat soubory .crpf."
        '
        'chbShowNotice
        '
        Me.chbShowNotice.AutoSize = True
        Me.chbShowNotice.Checked = True
        Me.chbShowNotice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbShowNotice.Location = New System.Drawing.Point(12, 82)
        Me.chbShowNotice.Name = "chbShowNotice"
        Me.chbShowNotice.Size = New System.Drawing.Size(176, 17)
        Me.chbShowNotice.TabIndex = 1
        Me.chbShowNotice.Text = "&Zobrazovat upoornění při startu"
        Me.chbShowNotice.UseVisualStyleBackColor = True
        '
        'picInformation
        '
        Me.picInformation.Image = My.Resources.Resources.imgInformation
        Me.picInformation.Location = New System.Drawing.Point(12, 12)
        Me.picInformation.Name = "picInformation"
        Me.picInformation.Size = New System.Drawing.Size(48, 48)
        Me.picInformation.TabIndex = 3
        Me.picInformation.TabStop = False
        '
        'dlgUpozorneni
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 144)
        Me.Controls.Add(Me.picInformation)
        Me.Controls.Add(Me.chbShowNotice)
        Me.Controls.Add(Me.txtNotice)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgUpozorneni"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Upozornění"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents txtNotice As System.Windows.Forms.TextBox
    Friend WithEvents chbShowNotice As System.Windows.Forms.CheckBox
    Friend WithEvents picInformation As System.Windows.Forms.PictureBox
End Class
