<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordCheckControl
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
        Me.lblPasswordN = New System.Windows.Forms.Label()
        Me.txtPasswordN = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblPasswordN
        '
        Me.lblPasswordN.AutoSize = True
        Me.lblPasswordN.Location = New System.Drawing.Point(0, 0)
        Me.lblPasswordN.Name = "lblPasswordN"
        Me.lblPasswordN.Size = New System.Drawing.Size(63, 13)
        Me.lblPasswordN.TabIndex = 0
        Me.lblPasswordN.Text = "Staré heslo:"
        '
        'txtPasswordN
        '
        Me.txtPasswordN.Location = New System.Drawing.Point(0, 16)
        Me.txtPasswordN.MaxLength = 16
        Me.txtPasswordN.Name = "txtPasswordN"
        Me.txtPasswordN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordN.Size = New System.Drawing.Size(104, 20)
        Me.txtPasswordN.TabIndex = 1
        '
        'PasswordCheckControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.txtPasswordN)
        Me.Controls.Add(Me.lblPasswordN)
        Me.Name = "PasswordCheckControl"
        Me.Size = New System.Drawing.Size(115, 39)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPasswordN As System.Windows.Forms.Label
    Friend WithEvents txtPasswordN As System.Windows.Forms.TextBox

End Class
