''' <summary>
''' Holds one record with nine fields, each exposed as a read-write property over its own private
''' backing field, with no validation or conversion. A record can be created empty and filled
''' property by property, or filled in one step through the nine-argument constructor, which sends
''' each argument through the matching property setter. String fields start as Nothing, and the two
''' Int64 fields, ID and PlatnostDo, start at zero until they are assigned. The class holds no other
''' state and does not compare, copy or persist itself.
''' </summary>
Public Class clsHesla

#Region " Variables & Properties "
    Private cStrTyp As String
    ''' <summary>Typ hesla</summary>
    Public Property Typ() As String
        Get
            Return Me.cStrTyp
        End Get
        Set(ByVal Value As String)
            Me.cStrTyp = Value
        End Set
    End Property

    ''' <summary>
    ''' ID is stored as given; nothing here checks it for uniqueness or range.
    ''' </summary>
    Private cLngID As Int64
    ''' <summary>Index hesla</summary>
    Public Property ID() As Int64
        Get
            Return Me.cLngID
        End Get
        Set(ByVal Value As Int64)
            Me.cLngID = Value
        End Set
    End Property

    Private cStrStranka As String
    ''' <summary>Název</summary>
    Public Property Stranka() As String
        Get
            Return Me.cStrStranka
        End Get
        Set(ByVal Value As String)
            Me.cStrStranka = Value
        End Set
    End Property

    Private cStrPopis As String
    ''' <summary>Popis</summary>
    Public Property Popis() As String
        Get
            Return Me.cStrPopis
        End Get
        Set(ByVal Value As String)
            Me.cStrPopis = Value
        End Set
    End Property

    Private cStrLogin As String
    ''' <summary>Login</summary>
    Public Property Login() As String
        Get
            Return Me.cStrLogin
        End Get
        Set(ByVal Value As String)
            Me.cStrLogin = Value
        End Set
    End Property

    Private cStrPassword As String
    ''' <summary>Heslo</summary>
    Public Property Password() As String
        Get
            Return Me.cStrPassword
        End Get
        Set(ByVal Value As String)
            Me.cStrPassword = Value
        End Set
    End Property

    Private cStrUdaj1 As String
    ''' <summary>Url</summary>
    Public Property Udaj1() As String
        Get
            Return Me.cStrUdaj1
        End Get
        Set(ByVal Value As String)
            Me.cStrUdaj1 = Value
        End Set
    End Property

    Private cStrUdaj2 As String
    ''' <summary>Poznámka</summary>
    Public Property Udaj2() As String
        Get
            Return Me.cStrUdaj2
        End Get
        Set(ByVal Value As String)
            Me.cStrUdaj2 = Value
        End Set
    End Property

    Private cLngPlatnostDo As Int64
    ''' <summary>Platnost hesla</summary>
    Public Property PlatnostDo() As Int64
        Get
            Return Me.cLngPlatnostDo
        End Get
        Set(ByVal Value As Int64)
            Me.cLngPlatnostDo = Value
        End Set
    End Property

#End Region

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Arguments are taken in the order the properties are declared, so Typ comes first and
    ''' PlatnostDo last; swapping two String arguments compiles without error and stores them in the
    ''' wrong fields.
    ''' </summary>
    Public Sub New(ByVal iTyp As String, ByVal iID As Int64, ByVal iStranka As String, ByVal iPopis As String, ByVal iLogin As String, ByVal iPassword As String, ByVal iUdaj1 As String, ByVal iUdaj2 As String, ByVal iPlatnostDo As Int64)
        Typ = iTyp
        ID = iID
        Stranka = iStranka
        Popis = iPopis
        Login = iLogin
        Me.Password = iPassword
        Udaj1 = iUdaj1
        Udaj2 = iUdaj2
        PlatnostDo = iPlatnostDo
    End Sub

End Class
