<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.txtPassword1 = New System.Windows.Forms.TextBox
        Me.txtPassword2 = New System.Windows.Forms.TextBox
        Me.picPower = New System.Windows.Forms.PictureBox
        Me.lblPower = New System.Windows.Forms.Label
        Me.lblNoveHeslo = New System.Windows.Forms.Label
        Me.lblBezpecnostHesla = New System.Windows.Forms.Label
        Me.lblPuvodniHeslo = New System.Windows.Forms.Label
        Me.btnHelp = New System.Windows.Forms.Button
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPassword1
        '
        Me.txtPassword1.Location = New System.Drawing.Point(0, 15)
        Me.txtPassword1.MaxLength = 16
        Me.txtPassword1.Name = "txtPassword1"
        Me.txtPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword1.Size = New System.Drawing.Size(104, 20)
        Me.txtPassword1.TabIndex = 0
        '
        'txtPassword2
        '
        Me.txtPassword2.Location = New System.Drawing.Point(0, 54)
        Me.txtPassword2.MaxLength = 16
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword2.Size = New System.Drawing.Size(104, 20)
        Me.txtPassword2.TabIndex = 1
        '
        'picPower
        '
        Me.picPower.Location = New System.Drawing.Point(113, 34)
        Me.picPower.Name = "picPower"
        Me.picPower.Size = New System.Drawing.Size(111, 21)
        Me.picPower.TabIndex = 2
        Me.picPower.TabStop = False
        '
        'lblPower
        '
        Me.lblPower.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPower.Location = New System.Drawing.Point(110, 34)
        Me.lblPower.Name = "lblPower"
        Me.lblPower.Size = New System.Drawing.Size(114, 21)
        Me.lblPower.TabIndex = 5
        Me.lblPower.Text = "Nehodnoceno"
        Me.lblPower.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNoveHeslo
        '
        Me.lblNoveHeslo.AutoSize = True
        Me.lblNoveHeslo.Location = New System.Drawing.Point(0, 38)
        Me.lblNoveHeslo.Name = "lblNoveHeslo"
        Me.lblNoveHeslo.Size = New System.Drawing.Size(64, 13)
        Me.lblNoveHeslo.TabIndex = 3
        Me.lblNoveHeslo.Text = "Nové heslo:"
        '
        'lblBezpecnostHesla
        '
        Me.lblBezpecnostHesla.AutoSize = True
        Me.lblBezpecnostHesla.Location = New System.Drawing.Point(110, 18)
        Me.lblBezpecnostHesla.Name = "lblBezpecnostHesla"
        Me.lblBezpecnostHesla.Size = New System.Drawing.Size(94, 13)
        Me.lblBezpecnostHesla.TabIndex = 4
        Me.lblBezpecnostHesla.Text = "Bezpečnost hesla:"
        '
        'lblPuvodniHeslo
        '
        Me.lblPuvodniHeslo.AutoSize = True
        Me.lblPuvodniHeslo.Location = New System.Drawing.Point(0, 0)
        Me.lblPuvodniHeslo.Name = "lblPuvodniHeslo"
        Me.lblPuvodniHeslo.Size = New System.Drawing.Size(79, 13)
        Me.lblPuvodniHeslo.TabIndex = 2
        Me.lblPuvodniHeslo.Text = "Původní heslo:"
        '
        'btnHelp
        '
        Me.btnHelp.AutoSize = True
        Me.btnHelp.BackgroundImage = My.Resources.Resources.Help
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(233, 18)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(16, 16)
        Me.btnHelp.TabIndex = 6
        Me.ToolTip.SetToolTip(Me.btnHelp, "Pokyny k vytváření hesel")
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'PasswordControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.lblPuvodniHeslo)
        Me.Controls.Add(Me.lblBezpecnostHesla)
        Me.Controls.Add(Me.lblNoveHeslo)
        Me.Controls.Add(Me.txtPassword2)
        Me.Controls.Add(Me.txtPassword1)
        Me.Controls.Add(Me.lblPower)
        Me.Controls.Add(Me.picPower)
        Me.Name = "PasswordControl"
        Me.Size = New System.Drawing.Size(252, 77)
        CType(Me.picPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents picPower As System.Windows.Forms.PictureBox
    Friend WithEvents lblPower As System.Windows.Forms.Label
    Friend WithEvents lblNoveHeslo As System.Windows.Forms.Label
    Friend WithEvents lblBezpecnostHesla As System.Windows.Forms.Label
    Friend WithEvents lblPuvodniHeslo As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip

End Class
