<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSendLicenceData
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
        Me.btnOdeslat = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.lblCastka = New System.Windows.Forms.Label
        Me.lblPrijmeniJmeno = New System.Windows.Forms.Label
        Me.txtPrijmeniJmeno = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtCastka = New System.Windows.Forms.TextBox
        Me.txtDatumNarozeni = New System.Windows.Forms.TextBox
        Me.lblEmail = New System.Windows.Forms.Label
        Me.lblDatumNarozeni = New System.Windows.Forms.Label
        Me.rdb249 = New System.Windows.Forms.RadioButton
        Me.rdb250 = New System.Windows.Forms.RadioButton
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblPostup = New System.Windows.Forms.Label
        Me.txtVystup = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnOdeslat, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(62, 317)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(201, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnOdeslat
        '
        Me.btnOdeslat.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOdeslat.Location = New System.Drawing.Point(3, 3)
        Me.btnOdeslat.Name = "btnOdeslat"
        Me.btnOdeslat.Size = New System.Drawing.Size(61, 23)
        Me.btnOdeslat.TabIndex = 2
        Me.btnOdeslat.Text = "Odeslat"
        Me.btnOdeslat.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(137, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(61, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(70, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(61, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'lblCastka
        '
        Me.lblCastka.AutoSize = True
        Me.lblCastka.Location = New System.Drawing.Point(12, 172)
        Me.lblCastka.Name = "lblCastka"
        Me.lblCastka.Size = New System.Drawing.Size(94, 13)
        Me.lblCastka.TabIndex = 6
        Me.lblCastka.Text = "Věnovaná částka:"
        '
        'lblPrijmeniJmeno
        '
        Me.lblPrijmeniJmeno.AutoSize = True
        Me.lblPrijmeniJmeno.Location = New System.Drawing.Point(12, 55)
        Me.lblPrijmeniJmeno.Name = "lblPrijmeniJmeno"
        Me.lblPrijmeniJmeno.Size = New System.Drawing.Size(82, 13)
        Me.lblPrijmeniJmeno.TabIndex = 5
        Me.lblPrijmeniJmeno.Text = "Příjmení jméno:"
        '
        'txtPrijmeniJmeno
        '
        Me.txtPrijmeniJmeno.Location = New System.Drawing.Point(12, 71)
        Me.txtPrijmeniJmeno.Name = "txtPrijmeniJmeno"
        Me.txtPrijmeniJmeno.Size = New System.Drawing.Size(250, 20)
        Me.txtPrijmeniJmeno.TabIndex = 9
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(12, 149)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(250, 20)
        Me.txtEmail.TabIndex = 10
        '
        'txtCastka
        '
        Me.txtCastka.Location = New System.Drawing.Point(12, 188)
        Me.txtCastka.Name = "txtCastka"
        Me.txtCastka.Size = New System.Drawing.Size(250, 20)
        Me.txtCastka.TabIndex = 11
        '
        'txtDatumNarozeni
        '
        Me.txtDatumNarozeni.Location = New System.Drawing.Point(12, 110)
        Me.txtDatumNarozeni.Name = "txtDatumNarozeni"
        Me.txtDatumNarozeni.Size = New System.Drawing.Size(250, 20)
        Me.txtDatumNarozeni.TabIndex = 12
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(12, 133)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(210, 13)
        Me.lblEmail.TabIndex = 13
        Me.lblEmail.Text = "Email (musí se shodovat s emailem dárce!):"
        '
        'lblDatumNarozeni
        '
        Me.lblDatumNarozeni.AutoSize = True
        Me.lblDatumNarozeni.Location = New System.Drawing.Point(12, 94)
        Me.lblDatumNarozeni.Name = "lblDatumNarozeni"
        Me.lblDatumNarozeni.Size = New System.Drawing.Size(86, 13)
        Me.lblDatumNarozeni.TabIndex = 14
        Me.lblDatumNarozeni.Text = "Datum narození:"
        '
        'rdb249
        '
        Me.rdb249.AutoSize = True
        Me.rdb249.Checked = True
        Me.rdb249.Location = New System.Drawing.Point(12, 12)
        Me.rdb249.Name = "rdb249"
        Me.rdb249.Size = New System.Drawing.Size(169, 17)
        Me.rdb249.TabIndex = 15
        Me.rdb249.TabStop = True
        Me.rdb249.Text = "Věnovaná částka je <=249 Kč"
        Me.rdb249.UseVisualStyleBackColor = True
        '
        'rdb250
        '
        Me.rdb250.AutoSize = True
        Me.rdb250.Location = New System.Drawing.Point(12, 35)
        Me.rdb250.Name = "rdb250"
        Me.rdb250.Size = New System.Drawing.Size(169, 17)
        Me.rdb250.TabIndex = 16
        Me.rdb250.Text = "Věnovaná částka je >=250 Kč"
        Me.rdb250.UseVisualStyleBackColor = True
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'lblPostup
        '
        Me.lblPostup.Location = New System.Drawing.Point(9, 211)
        Me.lblPostup.Name = "lblPostup"
        Me.lblPostup.Size = New System.Drawing.Size(253, 57)
        Me.lblPostup.TabIndex = 17
        Me.lblPostup.Text = "Kliknutím na odeslat vytvoříte šifrovaný řetězec, který odešlete na password.net@s" & _
            "upport.example." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kliknutím na OK se šifrované údaje odešlou přes vašeho pošt" & _
            "ovního klienta."
        '
        'txtVystup
        '
        Me.txtVystup.Location = New System.Drawing.Point(10, 271)
        Me.txtVystup.Multiline = True
        Me.txtVystup.Name = "txtVystup"
        Me.txtVystup.Size = New System.Drawing.Size(250, 35)
        Me.txtVystup.TabIndex = 18
        '
        'dlgSendLicenceData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 358)
        Me.Controls.Add(Me.txtVystup)
        Me.Controls.Add(Me.lblPostup)
        Me.Controls.Add(Me.rdb250)
        Me.Controls.Add(Me.rdb249)
        Me.Controls.Add(Me.lblDatumNarozeni)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtDatumNarozeni)
        Me.Controls.Add(Me.txtCastka)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtPrijmeniJmeno)
        Me.Controls.Add(Me.lblCastka)
        Me.Controls.Add(Me.lblPrijmeniJmeno)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSendLicenceData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zaslání údajů"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblCastka As System.Windows.Forms.Label
    Friend WithEvents lblPrijmeniJmeno As System.Windows.Forms.Label
    Friend WithEvents txtPrijmeniJmeno As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtCastka As System.Windows.Forms.TextBox
    Friend WithEvents txtDatumNarozeni As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblDatumNarozeni As System.Windows.Forms.Label
    Friend WithEvents rdb249 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb250 As System.Windows.Forms.RadioButton
    Friend WithEvents btnOdeslat As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtVystup As System.Windows.Forms.TextBox
    Friend WithEvents lblPostup As System.Windows.Forms.Label

End Class
