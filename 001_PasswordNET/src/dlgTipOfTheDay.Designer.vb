<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTipOfTheDay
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
        Me.txtTip = New System.Windows.Forms.TextBox
        Me.chbShowTip = New System.Windows.Forms.CheckBox
        Me.picInformation = New System.Windows.Forms.PictureBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblViteZe = New System.Windows.Forms.Label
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(290, 139)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(73, 29)
        Me.TableLayoutPanel1.TabIndex = 4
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
        'txtTip
        '
        Me.txtTip.Location = New System.Drawing.Point(67, 44)
        Me.txtTip.Multiline = True
        Me.txtTip.Name = "txtTip"
        Me.txtTip.ReadOnly = True
        Me.txtTip.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTip.Size = New System.Drawing.Size(296, 64)
        Me.txtTip.TabIndex = 1
        Me.txtTip.TabStop = False
        Me.txtTip.Text = "Hesla lze rozčlenit do kategorií a podkategorií (oddělují se "" / "" např. Interne" & _
            "t/Emaily, k záznamům je možné přidat poznámky, webové nebo emailové adresy, progr" & _
            "amy."
        '
        'chbShowTip
        '
        Me.chbShowTip.AutoSize = True
        Me.chbShowTip.Checked = True
        Me.chbShowTip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbShowTip.Location = New System.Drawing.Point(12, 114)
        Me.chbShowTip.Name = "chbShowTip"
        Me.chbShowTip.Size = New System.Drawing.Size(143, 17)
        Me.chbShowTip.TabIndex = 2
        Me.chbShowTip.Text = "&Zobrazovat tipy při startu"
        Me.chbShowTip.UseVisualStyleBackColor = True
        '
        'picInformation
        '
        Me.picInformation.Image = Global.Password.NET.My.Resources.Resources.imgInformation
        Me.picInformation.Location = New System.Drawing.Point(12, 44)
        Me.picInformation.Name = "picInformation"
        Me.picInformation.Size = New System.Drawing.Size(48, 48)
        Me.picInformation.TabIndex = 3
        Me.picInformation.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.AutoSize = True
        Me.btnNext.Location = New System.Drawing.Point(217, 142)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(67, 23)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Další"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblViteZe
        '
        Me.lblViteZe.AutoSize = True
        Me.lblViteZe.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblViteZe.Location = New System.Drawing.Point(12, 12)
        Me.lblViteZe.Name = "lblViteZe"
        Me.lblViteZe.Size = New System.Drawing.Size(110, 29)
        Me.lblViteZe.TabIndex = 0
        Me.lblViteZe.Text = "Víte že..."
        '
        'dlgTipOfTheDay
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 180)
        Me.Controls.Add(Me.lblViteZe)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.picInformation)
        Me.Controls.Add(Me.chbShowTip)
        Me.Controls.Add(Me.txtTip)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTipOfTheDay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tip dne"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.picInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents txtTip As System.Windows.Forms.TextBox
    Friend WithEvents chbShowTip As System.Windows.Forms.CheckBox
    Friend WithEvents picInformation As System.Windows.Forms.PictureBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblViteZe As System.Windows.Forms.Label

End Class
