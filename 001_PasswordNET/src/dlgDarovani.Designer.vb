<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDarovani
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgDarovani))
        Me.lblUsername = New System.Windows.Forms.Label
        Me.lblCastka = New System.Windows.Forms.Label
        Me.lblSerial = New System.Windows.Forms.Label
        Me.btnDarovani = New System.Windows.Forms.Button
        Me.lblDarovani = New System.Windows.Forms.Label
        Me.lblCas = New System.Windows.Forms.Label
        Me.btnSendLicenceData = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.BackColor = System.Drawing.Color.Transparent
        Me.lblUsername.Location = New System.Drawing.Point(147, 245)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(55, 13)
        Me.lblUsername.TabIndex = 1
        Me.lblUsername.Text = "Username"
        '
        'lblCastka
        '
        Me.lblCastka.AutoSize = True
        Me.lblCastka.BackColor = System.Drawing.Color.Transparent
        Me.lblCastka.Location = New System.Drawing.Point(147, 258)
        Me.lblCastka.Name = "lblCastka"
        Me.lblCastka.Size = New System.Drawing.Size(40, 13)
        Me.lblCastka.TabIndex = 2
        Me.lblCastka.Text = "Castka"
        '
        'lblSerial
        '
        Me.lblSerial.AutoSize = True
        Me.lblSerial.BackColor = System.Drawing.Color.Transparent
        Me.lblSerial.Location = New System.Drawing.Point(147, 271)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(33, 13)
        Me.lblSerial.TabIndex = 3
        Me.lblSerial.Text = "Serial"
        '
        'btnDarovani
        '
        Me.btnDarovani.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnDarovani.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDarovani.Image = My.Resources.Resources.Help
        Me.btnDarovani.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDarovani.Location = New System.Drawing.Point(3, 3)
        Me.btnDarovani.Name = "btnDarovani"
        Me.btnDarovani.Size = New System.Drawing.Size(99, 23)
        Me.btnDarovani.TabIndex = 5
        Me.btnDarovani.Text = "     &Jak &darovat"
        Me.btnDarovani.UseVisualStyleBackColor = False
        '
        'lblDarovani
        '
        Me.lblDarovani.BackColor = System.Drawing.Color.Transparent
        Me.lblDarovani.Location = New System.Drawing.Point(147, 58)
        Me.lblDarovani.Name = "lblDarovani"
        Me.lblDarovani.Size = New System.Drawing.Size(387, 187)
        Me.lblDarovani.TabIndex = 0
        Me.lblDarovani.Text = resources.GetString("lblDarovani.Text")
        '
        'lblCas
        '
        Me.lblCas.AutoSize = True
        Me.lblCas.BackColor = System.Drawing.Color.Transparent
        Me.lblCas.Location = New System.Drawing.Point(147, 284)
        Me.lblCas.Name = "lblCas"
        Me.lblCas.Size = New System.Drawing.Size(25, 13)
        Me.lblCas.TabIndex = 4
        Me.lblCas.Text = "Cas"
        '
        'btnSendLicenceData
        '
        Me.btnSendLicenceData.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.btnSendLicenceData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendLicenceData.Location = New System.Drawing.Point(108, 3)
        Me.btnSendLicenceData.Name = "btnSendLicenceData"
        Me.btnSendLicenceData.Size = New System.Drawing.Size(99, 23)
        Me.btnSendLicenceData.TabIndex = 7
        Me.btnSendLicenceData.Text = "Poslat údaje"
        Me.btnSendLicenceData.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSendLicenceData, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDarovani, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(168, 303)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(366, 29)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Location = New System.Drawing.Point(215, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(184, Byte), Integer), CType(CType(17, Byte), Integer))
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button.Location = New System.Drawing.Point(293, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'dlgDarovani
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(546, 344)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.lblCas)
        Me.Controls.Add(Me.lblDarovani)
        Me.Controls.Add(Me.lblSerial)
        Me.Controls.Add(Me.lblCastka)
        Me.Controls.Add(Me.lblUsername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgDarovani"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Darování"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents lblCastka As System.Windows.Forms.Label
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents btnDarovani As System.Windows.Forms.Button
    Friend WithEvents lblDarovani As System.Windows.Forms.Label
    Friend WithEvents lblCas As System.Windows.Forms.Label
    Friend WithEvents btnSendLicenceData As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
