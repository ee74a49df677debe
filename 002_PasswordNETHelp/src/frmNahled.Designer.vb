<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNahled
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picNahled = New System.Windows.Forms.PictureBox
        CType(Me.picNahled, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picNahled
        '
        Me.picNahled.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picNahled.Name = "picNahled"
        Me.picNahled.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picNahled.TabStop = False
        '
        'frmNahled
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.picNahled)
        Me.Name = "frmNahled"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Náhled obrázku"
        CType(Me.picNahled, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picNahled As System.Windows.Forms.PictureBox

End Class
