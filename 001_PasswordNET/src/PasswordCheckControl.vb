''' <summary>
''' Exposes a label's caption and a password text box's content as designer-visible Appearance
''' properties, each reading and writing the underlying control's Text directly.
''' </summary>
Public Class PasswordCheckControl

    <System.ComponentModel.Category("Appearance")> _
     <System.ComponentModel.Description("Vrací nebo nastavuje popis label.")> _
    Public Property SetLabelText() As String
        Get
            Return lblPasswordN.Text
        End Get
        Set(ByVal value As String)
            lblPasswordN.Text = value
        End Set
    End Property

    <System.ComponentModel.Category("Appearance")> _
    <System.ComponentModel.Description("Vrací nebo nastavuje heslo.")> _
    Public Property SelPassword() As String
        Get
            Return txtPasswordN.Text
        End Get

        Set(ByVal value As String)
            ' Any string is written straight into the text box, with no length or content check.
            txtPasswordN.Text = value
        End Set
    End Property

End Class
