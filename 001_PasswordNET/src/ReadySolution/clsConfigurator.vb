Imports System.Configuration
Imports System.Collections.Specialized
Imports System.Xml


Namespace ReadySolution
#Region " ConfigItem "
''' <summary>
''' Pairs a fixed name with a changeable value. The name can only be set through a constructor, and
''' the parameterless constructor is private, so every instance is created with a name.
''' </summary>
Public Class ConfigItem
    Private Sub New()
    End Sub
    Public Sub New(ByVal name As String)
        mName = name
    End Sub
    Public Sub New(ByVal name As String, ByVal value As Object)
        mName = name
        mValue = value
    End Sub
    Private mName As String
    Private mValue As Object
    Public ReadOnly Property Name() As String
        Get
            Return mName
        End Get
    End Property
    Public Property Value() As Object
        Get
            Return mValue
        End Get
        Set(ByVal Value As Object)
            mValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Joins the parts with &amp;, so a Nothing value prints as empty text; for example, an item
    ''' created as ConfigItem("LockSec") with no value prints "LockSec = ".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mName & " = " & mValue
    End Function
End Class
#End Region

#Region " ConfigItems "
''' <summary>
''' Keyed collection of ConfigItem objects built on DictionaryBase, using each item's Name as the
''' key, so names are unique within one collection.
''' </summary>
Public Class ConfigItems
    Inherits DictionaryBase
    ''' <summary>
    ''' Adding a second item whose Name is already present throws, because the inner dictionary
    ''' rejects duplicate keys; Save depends on all of its names being distinct.
    ''' </summary>
    Public Sub Add(ByVal item As ConfigItem)
        Dictionary.Add(item.Name, item)
    End Sub
    ''' <summary>
    ''' Removes by the item's Name, so whatever item is stored under that name is removed, even if
    ''' it is a different instance; a name that is absent is ignored.
    ''' </summary>
    Public Sub Remove(ByVal item As ConfigItem)
        Dictionary.Remove(item.Name)
    End Sub
    Public Sub Remove(ByVal name As String)
        Dictionary.Remove(name)
    End Sub
    ''' <summary>
    ''' For a name that is not present, this returns Nothing rather than throwing.
    ''' </summary>
    Default ReadOnly Property Item(ByVal name As String) As ConfigItem
        Get
            Return CType(Dictionary.Item(name), ConfigItem)
        End Get
    End Property
    ''' <summary>
    ''' Enumerates only the stored values, so For Each over a ConfigItems variable yields ConfigItem
    ''' objects rather than key/value pairs; the order follows the hash table, not the order of the
    ''' Add calls.
    ''' </summary>
    Public Function GetEnumerator() As IEnumerator
        Return Dictionary.Values.GetEnumerator
    End Function
End Class
#End Region

#Region " Configurators "
''' <summary>
''' Base for settings stores: subclasses fill and persist the shared mCI collection in Load and
''' Save, which do nothing here.
''' </summary>
Public Class Configurator
    Protected mCI As ConfigItems = New ConfigItems
    Public ReadOnly Property ConfigItems() As ConfigItems
        Get
            Return mCI
        End Get
    End Property
    Public Overridable Sub Load()
    End Sub
    Public Overridable Sub Save()
    End Sub
End Class

Public Class AppConfig
    Inherits Configurator
    ''' <summary>
    ''' Rebuilds mCI from the application's appSettings section, one item per key holding its string
    ''' value; the collection is cleared first so a second Load does not hit duplicate keys.
    ''' </summary>
    Public Overrides Sub Load()
        mCI.Clear()
        Dim ns As NameValueCollection = ConfigurationSettings.GetConfig("appSettings")
        Dim key As String
        For Each key In ns.AllKeys
            mCI.Add(New ConfigItem(key, ns(key)))
        Next
    End Sub
    ''' <summary>
    ''' Replaces the whole contents of mCI with current values from Settings and from the main
    ''' form's menus and list view, then rewrites every entry of the appSettings element in the
    ''' configuration file from that collection.
    ''' </summary>
    Public Overrides Sub Save()
        Dim doc As New XmlDocument
        Dim domainInfo As AppDomain = AppDomain.CurrentDomain

        mCI.Clear()
        mCI.Add(New ConfigItem("ScreenPos", Settings.ScreenPos))
        mCI.Add(New ConfigItem("FloatingWindowPos", Settings.FloatingWindowPos))
        mCI.Add(New ConfigItem("AlwaysClose", Settings.AlwaysClose))
        mCI.Add(New ConfigItem("ShowWindowAfterStart", Settings.ShowWindowAfterStart))
        mCI.Add(New ConfigItem("ShowInTaskBar", Settings.ShowInTaskBar))
        mCI.Add(New ConfigItem("ExpandGroupsAfterOpenFile", Settings.ExpandGroupsAfterOpenFile))
        mCI.Add(New ConfigItem("GeneratePasswordAutomaticaly", Settings.GeneratePasswordAutomaticaly))
        mCI.Add(New ConfigItem("MinToTray", Settings.MinToTray))
        mCI.Add(New ConfigItem("ShowTrayIcon", Settings.ShowTrayIcon))
        mCI.Add(New ConfigItem("ActivationAfterClick", Settings.ActivationAfterClick))
        mCI.Add(New ConfigItem("CloseToTray", Settings.CloseToTray))
        mCI.Add(New ConfigItem("RunAfterStart", Settings.RunAfterStart))
        mCI.Add(New ConfigItem("FileAfterStart", Settings.FileAfterStart))
        mCI.Add(New ConfigItem("CheckAssociation", Settings.CheckAssociation))
        mCI.Add(New ConfigItem("ClearClipboard2Min", Settings.ClearClipboard2Min))
        mCI.Add(New ConfigItem("ClearClipboardOnExit", Settings.ClearClipboardOnExit))
        mCI.Add(New ConfigItem("LockSec", Settings.LockSec))
        mCI.Add(New ConfigItem("ShowPasswordExpirationDay", Settings.ShowPasswordExpirationDay))
        mCI.Add(New ConfigItem("CheckUpdate", Settings.CheckUpdate))
        mCI.Add(New ConfigItem("UpdateWeeks", Settings.UpdateWeeks))
        ' UpdateWeek is not taken from Settings; it is stamped with today's date on every save.
        mCI.Add(New ConfigItem("UpdateWeek", Date.Now.Date))

        ' The checked states of menu items and the list view mode are stored as the strings "1" or
        ' "0".
        If frmHesla.tsmZobrazitPlujiciOkno.Checked Then
            mCI.Add(New ConfigItem("ShowFloatingWindow", "1"))
        Else
            mCI.Add(New ConfigItem("ShowFloatingWindow", "0"))
        End If
        mCI.Add(New ConfigItem("FloatingWindowOpacity", Settings.FloatingWindowOpacity))
        If frmHesla.tsmNastrojovaLista.Checked Then
            mCI.Add(New ConfigItem("ShowToolStrip", "1"))
        Else
            mCI.Add(New ConfigItem("ShowToolStrip", "0"))
        End If
        If frmHesla.tsmStavovyRadek.Checked Then
            mCI.Add(New ConfigItem("ShowStatusStrip", "1"))
        Else
            mCI.Add(New ConfigItem("ShowStatusStrip", "0"))
        End If
        If frmHesla.lvwZaznamy.View = View.Details Then
            mCI.Add(New ConfigItem("ShowDetails", "1"))
        Else
            mCI.Add(New ConfigItem("ShowDetails", "0"))
        End If
        mCI.Add(New ConfigItem("ListView", Settings.ListView))
        mCI.Add(New ConfigItem("SplitterDistance", Settings.SplitterDistance))
        mCI.Add(New ConfigItem("ShowNotice", Settings.ShowNotice))
        mCI.Add(New ConfigItem("ShowTip", Settings.ShowTip))
        mCI.Add(New ConfigItem("ShowPassword", Settings.ShowPassword))

        Try
            ' Edits the configuration file of the current application domain in place. Any failure
            ' from here on, including a missing file or a missing appSettings node, is shown in a
            ' message box with code ESSI01 and is not rethrown, so callers cannot tell that saving
            ' failed.
            doc.Load(domainInfo.SetupInformation.ConfigurationFile)
            ' RemoveAll also strips the attributes of appSettings, leaving an empty element that
            ' the loop refills with one add element per item.
            doc.SelectSingleNode("//appSettings").RemoveAll()

            Dim item As ConfigItem
            For Each item In mCI
                'Create the element 
                Dim element As XmlElement = doc.CreateElement("add")

                'Create and append the attribute to our 'add' element.
                Dim attribute As XmlAttribute = doc.CreateAttribute("key")
                attribute.Value = item.Name
                element.Attributes.Append(attribute)

                'Create and append our second attribute.
                attribute = doc.CreateAttribute("value")
                ' The Object value is converted to its string form here, so settings that are not
                ' strings are stored as text, and Load later reads them back as strings.
                attribute.Value = item.Value
                element.Attributes.Append(attribute)

                'Finally we append the child node to the 'appSettings'
                'element which we retrieved using SelectSingleNode.
                doc.SelectSingleNode("//appSettings").AppendChild(element)
            Next
            doc.Save(domainInfo.SetupInformation.ConfigurationFile)
        Catch ex As Exception
            MessageBox.Show("Chyba v ukládání nastavení aplikace." & vbCrLf & vbCrLf & "Kód chyby: ESSI01" & vbCrLf & "Popis chyby: " & ex.Message, "Password.NET", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
#End Region
End Namespace
