<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgUkladani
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
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.lblStupen = New System.Windows.Forms.Label
        Me.rdbZakladni = New System.Windows.Forms.RadioButton
        Me.rdbVyssi = New System.Windows.Forms.RadioButton
        Me.rdbNejvyssi = New System.Windows.Forms.RadioButton
        Me.PasswordControl = New Global.Password.NET.PasswordControl
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(102, 179)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblStupen
        '
        Me.lblStupen.AutoSize = True
        Me.lblStupen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStupen.Location = New System.Drawing.Point(7, 9)
        Me.lblStupen.Name = "lblStupen"
        Me.lblStupen.Size = New System.Drawing.Size(88, 13)
        Me.lblStupen.TabIndex = 0
        Me.lblStupen.Text = "Stupeň šifrování:"
        '
        'rdbZakladni
        '
        Me.rdbZakladni.AutoSize = True
        Me.rdbZakladni.Checked = True
        Me.rdbZakladni.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdbZakladni.Location = New System.Drawing.Point(106, 9)
        Me.rdbZakladni.Name = "rdbZakladni"
        Me.rdbZakladni.Size = New System.Drawing.Size(131, 17)
        Me.rdbZakladni.TabIndex = 1
        Me.rdbZakladni.TabStop = True
        Me.rdbZakladni.Text = "&Základní (1024 b klíč)"
        Me.rdbZakladni.UseVisualStyleBackColor = True
        '
        'rdbVyssi
        '
        Me.rdbVyssi.AutoSize = True
        Me.rdbVyssi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdbVyssi.Location = New System.Drawing.Point(106, 32)
        Me.rdbVyssi.Name = "rdbVyssi"
        Me.rdbVyssi.Size = New System.Drawing.Size(114, 17)
        Me.rdbVyssi.TabIndex = 2
        Me.rdbVyssi.Text = "&Vyšší (2048 b klíč)"
        Me.rdbVyssi.UseVisualStyleBackColor = True
        '
        'rdbNejvyssi
        '
        Me.rdbNejvyssi.AutoSize = True
        Me.rdbNejvyssi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rdbNejvyssi.Location = New System.Drawing.Point(106, 55)
        Me.rdbNejvyssi.Name = "rdbNejvyssi"
        Me.rdbNejvyssi.Size = New System.Drawing.Size(129, 17)
        Me.rdbNejvyssi.TabIndex = 3
        Me.rdbNejvyssi.Text = "&Nejvyšší (4096 b klíč)"
        Me.rdbNejvyssi.UseVisualStyleBackColor = True
        '
        'PasswordControl
        '
        Me.PasswordControl.AutoSize = True
        Me.PasswordControl.Location = New System.Drawing.Point(10, 91)
        Me.PasswordControl.Name = "PasswordControl"
        Me.PasswordControl.SelPassword = ""
        Me.PasswordControl.SetLabelText1 = "Zadejte heslo:"
        Me.PasswordControl.SetLabelText2 = "Zadejte heslo znovu:"
        Me.PasswordControl.ShowPassword1 = True
        Me.PasswordControl.Size = New System.Drawing.Size(244, 77)
        Me.PasswordControl.TabIndex = 4
        '
        'dlgUkladani
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(260, 220)
        Me.Controls.Add(Me.PasswordControl)
        Me.Controls.Add(Me.rdbNejvyssi)
        Me.Controls.Add(Me.rdbVyssi)
        Me.Controls.Add(Me.rdbZakladni)
        Me.Controls.Add(Me.lblStupen)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgUkladani"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stupeň šifrování a  heslo"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblStupen As System.Windows.Forms.Label
    Friend WithEvents rdbZakladni As System.Windows.Forms.RadioButton
    Friend WithEvents rdbVyssi As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNejvyssi As System.Windows.Forms.RadioButton
    Friend WithEvents PasswordControl As Global.Password.NET.PasswordControl
End Class
