' Stand-in for Microsoft Outlook (Microsoft.Office.Interop.Outlook). There is no Outlook and no COM
' here, so this keeps the stores, folders and items in one XML file: the path in the environment
' variable TALRINEX_OUTLOOK_FILE, or outlook.xml in the working folder. New Application reads it;
' Save and Folders.Add write it. Only the members that TalriNex calls are here.
'
' <outlook>
'   <folder name="Personal Folders" entryid="...">              a store
'     <folder name="Contacts" type="olContactItem">
'       <item class="ContactItem" entryid="..." modified="2026-01-01T00:00:00">
'         <property name="Email1Address">ann@example.com</property>
Imports System.IO
Imports System.Xml.Linq

Public Enum OlItemType
    olMailItem = 0
    olContactItem = 2
    olJournalItem = 4
End Enum

Public Enum OlDefaultFolders
    olFolderContacts = 10
    olFolderJournal = 11
End Enum

Public Enum OlUserPropertyType
    olText = 1
End Enum

Public Class Application
    Friend Doc As XDocument
    Friend FileName As String
    Private _ns As [NameSpace]

    Public Sub New()
        FileName = Environment.GetEnvironmentVariable("TALRINEX_OUTLOOK_FILE")
        If FileName = "" Then FileName = "outlook.xml"
        If File.Exists(FileName) Then
            Doc = XDocument.Load(FileName)
        Else
            Doc = New XDocument(New XElement("outlook", New XElement("folder", New XAttribute("name", "Personal Folders"), _
                New XElement("folder", New XAttribute("name", "Contacts"), New XAttribute("type", OlItemType.olContactItem.ToString)))))
        End If
        ' Folders without an ID get one from their path, so the same folder keeps its ID from run
        ' to run; items without one get a new ID, written back at once.
        Dim assigned As Boolean = False
        For Each f As XElement In Doc.Descendants("folder")
            If f.Attribute("entryid") Is Nothing Then f.SetAttributeValue("entryid", Hash(New Folder(Me, f).FolderPath))
        Next
        For Each i As XElement In Doc.Descendants("item")
            If i.Attribute("entryid") Is Nothing Then
                i.SetAttributeValue("entryid", Guid.NewGuid.ToString("N").ToUpper)
                assigned = True
            End If
        Next
        If assigned Then Write()
        _ns = New [NameSpace](Me)
    End Sub

    Private Shared Function Hash(ByVal s As String) As String
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        Return BitConverter.ToString(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(s))).Replace("-", "")
    End Function

    ''' <summary>
    ''' The type argument is ignored and the same namespace comes back every time; Outlook supports
    ''' only "MAPI" as the type.
    ''' </summary>
    Public Function GetNamespace(ByVal type As String) As [NameSpace]
        Return _ns
    End Function

    Friend Sub Write()
        Doc.Save(FileName)
    End Sub

    Friend Function Wrap(ByVal e As XElement) As Object
        If e.Name = "folder" Then Return New Folder(Me, e)
        If CStr(e.Attribute("class")) = "JournalItem" Then Return New JournalItem(Me, e)
        Return New ContactItem(Me, e)
    End Function
End Class

Public Class [NameSpace]
    Private _app As Application

    Friend Sub New(ByVal app As Application)
        _app = app
    End Sub

    ''' <summary>
    ''' Logon and Logoff have empty bodies in this stub, so the profile, password, dialog and
    ''' session arguments have no effect, whereas Outlook uses them to log on to a MAPI session.
    ''' </summary>
    Public Sub Logon(Optional ByVal profile As Object = Nothing, Optional ByVal password As Object = Nothing, _
            Optional ByVal showDialog As Object = Nothing, Optional ByVal newSession As Object = Nothing)
    End Sub

    Public Sub Logoff()
    End Sub

    Public ReadOnly Property Folders() As Folders
        Get
            Return New Folders(_app, _app.Doc.Root)
        End Get
    End Property

    Private Function Find(ByVal tag As String, ByVal entryID As String) As Object
        For Each e As XElement In _app.Doc.Descendants(tag)
            If CStr(e.Attribute("entryid")) = entryID Then Return _app.Wrap(e)
        Next
        ' A missing ID raises ArgumentException here, while Outlook raises a COMException, so a
        ' Catch that names COMException will not catch this stub's error.
        Throw New ArgumentException("The operation failed. An object could not be found: " & entryID)
    End Function

    Public Function GetFolderFromID(ByVal entryID As String) As MAPIFolder
        Return Find("folder", entryID)
    End Function

    Public Function GetItemFromID(ByVal entryID As String) As Object
        Return Find("item", entryID)
    End Function

    ''' <summary>The default Contacts folder is the first contacts folder of the first store.</summary>
    Public Function GetDefaultFolder(ByVal folderType As OlDefaultFolders) As MAPIFolder
        Dim wanted As OlItemType = Global.Microsoft.Office.Interop.Outlook.Folders.ItemTypeOf(folderType)
        For Each f As Folder In Folders.Item(0).Folders
            If f.DefaultItemType = wanted Then Return f
        Next
        Throw New ArgumentException("The default folder does not exist.")
    End Function
End Class

Public Class MAPIFolder
    Friend App As Application
    Friend Element As XElement

    Friend Sub New(ByVal app As Application, ByVal e As XElement)
        Me.App = app
        Element = e
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return CStr(Element.Attribute("name"))
        End Get
    End Property

    Public ReadOnly Property EntryID() As String
        Get
            Return CStr(Element.Attribute("entryid"))
        End Get
    End Property

    Public ReadOnly Property FolderPath() As String
        Get
            Dim path As String = ""
            Dim e As XElement = Element
            While e IsNot Nothing AndAlso e.Name = "folder"
                path = "\" & CStr(e.Attribute("name")) & path
                e = e.Parent
            End While
            Return "\" & path
        End Get
    End Property

    Public ReadOnly Property DefaultItemType() As OlItemType
        Get
            If Element.Attribute("type") Is Nothing Then Return OlItemType.olMailItem
            Return [Enum].Parse(GetType(OlItemType), CStr(Element.Attribute("type")))
        End Get
    End Property

    Public ReadOnly Property Items() As Items
        Get
            Return New Items(Me)
        End Get
    End Property

    Public ReadOnly Property Folders() As Folders
        Get
            Return New Folders(App, Element)
        End Get
    End Property
End Class

Public Class Folder
    Inherits MAPIFolder

    Friend Sub New(ByVal app As Application, ByVal e As XElement)
        MyBase.New(app, e)
    End Sub
End Class

Public Class Folders
    Implements IEnumerable
    Private _app As Application
    Private _parent As XElement

    Friend Sub New(ByVal app As Application, ByVal parent As XElement)
        _app = app
        _parent = parent
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Dim list As New ArrayList
        For Each e As XElement In _parent.Elements("folder")
            list.Add(New Folder(_app, e))
        Next
        Return list.GetEnumerator
    End Function

    Public ReadOnly Property Item(ByVal index As Integer) As Folder
        Get
            ' The index is zero-based here, and GetDefaultFolder's Item(0) relies on that, whereas
            ' Outlook's Folders collection counts from one.
            Return New Folder(_app, _parent.Elements("folder")(index))
        End Get
    End Property

    ''' <summary>The kind of item that a folder of the given kind holds.</summary>
    Friend Shared Function ItemTypeOf(ByVal folderType As OlDefaultFolders) As OlItemType
        Return If(folderType = OlDefaultFolders.olFolderJournal, OlItemType.olJournalItem, OlItemType.olContactItem)
    End Function

    ''' <summary>Adds a subfolder holding the default item type of the given folder kind.</summary>
    Public Function Add(ByVal name As String, Optional ByVal type As OlDefaultFolders = OlDefaultFolders.olFolderContacts) As MAPIFolder
        ' With no type given, the new folder holds contacts here, whereas Outlook gives it the
        ' parent folder's type. A name already used under the parent is added a second time here,
        ' whereas Outlook raises an error.
        Dim itemType As OlItemType = ItemTypeOf(type)
        Dim e As New XElement("folder", New XAttribute("name", name), New XAttribute("type", itemType.ToString), _
            New XAttribute("entryid", Guid.NewGuid.ToString("N").ToUpper))
        _parent.Add(e)
        _app.Write()
        Return New Folder(_app, e)
    End Function
End Class

Public Class Items
    Implements IEnumerable
    Private _folder As MAPIFolder

    Friend Sub New(ByVal folder As MAPIFolder)
        _folder = folder
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return _folder.Element.Elements("item").Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Dim list As New ArrayList
        For Each e As XElement In _folder.Element.Elements("item")
            list.Add(_folder.App.Wrap(e))
        Next
        Return list.GetEnumerator
    End Function

    ''' <summary>A new, unsaved item of the given type; Save puts it in this folder.</summary>
    Public Function Add(Optional ByVal type As Object = Nothing) As Object
        If type Is Nothing Then type = _folder.DefaultItemType
        Dim cls As String = If(CType(type, OlItemType) = OlItemType.olJournalItem, "JournalItem", "ContactItem")
        Dim item As OutlookItem = _folder.App.Wrap(New XElement("item", New XAttribute("class", cls)))
        item.Folder = _folder.Element
        Return item
    End Function
End Class

Public Class ItemProperty
    Private _item As OutlookItem

    Friend Sub New(ByVal item As OutlookItem, ByVal name As String)
        _item = item
        Me.Name = name
    End Sub

    Public ReadOnly Name As String

    Public Property Value() As Object
        Get
            Return _item.GetValue(Name)
        End Get
        Set(ByVal value As Object)
            _item.SetValue(Name, value)
        End Set
    End Property
End Class

Public Class ItemProperties
    Private _item As OutlookItem
    Private _names As List(Of String)

    Friend Sub New(ByVal item As OutlookItem, ByVal names As List(Of String))
        _item = item
        _names = names
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return _names.Count
        End Get
    End Property

    ''' <summary>By zero-based position, or by name.</summary>
    Public ReadOnly Property Item(ByVal index As Object) As ItemProperty
        Get
            If TypeOf index Is String Then
                If Not _names.Contains(index) Then Return Nothing
                Return New ItemProperty(_item, index)
            End If
            Return New ItemProperty(_item, _names(CInt(index)))
        End Get
    End Property

    Public Function Add(ByVal name As String, ByVal type As OlUserPropertyType) As ItemProperty
        If Not _names.Contains(name) Then _names.Add(name)
        _item.SetValue(name, "").SetAttributeValue("user", "true")
        Return New ItemProperty(_item, name)
    End Function
End Class

''' <summary>An item is an "item" element whose "property" children hold its values.</summary>
Public MustInherit Class OutlookItem
    Friend App As Application
    Friend Element As XElement
    Friend Folder As XElement

    Friend Sub New(ByVal app As Application, ByVal e As XElement)
        Me.App = app
        Element = e
        Folder = e.Parent
    End Sub

    ''' <summary>The property's text, or Nothing where it is missing or empty: Outlook gives an empty field no value.</summary>
    Friend Function GetValue(ByVal name As String) As Object
        For Each p As XElement In Element.Elements("property")
            If CStr(p.Attribute("name")) = name AndAlso p.Value <> "" Then Return p.Value
        Next
        Return Nothing
    End Function

    Friend Function SetValue(ByVal name As String, ByVal value As Object) As XElement
        Dim text As String = ""
        If TypeOf value Is Date Then
            text = CDate(value).ToString("s")
        ElseIf value IsNot Nothing Then
            text = value.ToString
        End If
        For Each p As XElement In Element.Elements("property")
            If CStr(p.Attribute("name")) = name Then
                p.Value = text
                Return p
            End If
        Next
        SetValue = New XElement("property", New XAttribute("name", name), text)
        Element.Add(SetValue)
    End Function

    Friend Function GetDate(ByVal name As String) As Date
        Dim v As Object = GetValue(name)
        If v Is Nothing Then Return Date.MinValue
        Return Date.Parse(v)
    End Function

    Public ReadOnly Property EntryID() As String
        Get
            Return CStr(Element.Attribute("entryid"))
        End Get
    End Property

    Public ReadOnly Property LastModificationTime() As Date
        Get
            ' An item without a modified attribute reports the data file's last write time, which
            ' moves whenever any item is saved, whereas in Outlook each item keeps its own
            ' modification time.
            If Element.Attribute("modified") Is Nothing Then Return File.GetLastWriteTime(App.FileName)
            Return Date.Parse(CStr(Element.Attribute("modified")))
        End Get
    End Property

    ''' <summary>Puts the item in its folder, gives a new one its ID, stamps it and writes the file.</summary>
    Public Sub Save()
        If Element.Parent Is Nothing Then
            Element.SetAttributeValue("entryid", Guid.NewGuid.ToString("N").ToUpper)
            Folder.Add(Element)
        End If
        Element.SetAttributeValue("modified", Now.ToString("s"))
        App.Write()
    End Sub
End Class

Public Class ContactItem
    Inherits OutlookItem

    ''' <summary>The contact fields, each readable by name and through ItemProperties.</summary>
    Private Shared ReadOnly Fields As String() = ("Email1Address Title FirstName MiddleName LastName Suffix FullName NickName " & _
        "CompanyName JobTitle BusinessAddressStreet BusinessAddressPostOfficeBox BusinessAddressCity BusinessAddressState " & _
        "BusinessAddressPostalCode BusinessAddressCountry BusinessTelephoneNumber BusinessFaxNumber Account CustomerID " & _
        "WebPage User1 User2 User3 User4 Categories").Split(" "c)

    Friend Sub New(ByVal app As Application, ByVal e As XElement)
        MyBase.New(app, e)
    End Sub

    Public ReadOnly Property ItemProperties() As ItemProperties
        Get
            ' Only the fixed field list above appears here, so a property added through
            ' ItemProperties.Add on a contact cannot be found again by name or by position.
            ' Outlook's ItemProperties lists all of an item's properties, user ones included.
            Return New ItemProperties(Me, New List(Of String)(Fields))
        End Get
    End Property

    Public Property Email1Address() As String
        Get
            Return GetValue("Email1Address")
        End Get
        Set(ByVal value As String)
            SetValue("Email1Address", value)
        End Set
    End Property

    Public Property Categories() As String
        Get
            Return GetValue("Categories")
        End Get
        Set(ByVal value As String)
            SetValue("Categories", value)
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return GetValue("FirstName")
        End Get
        Set(ByVal value As String)
            SetValue("FirstName", value)
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return GetValue("LastName")
        End Get
        Set(ByVal value As String)
            SetValue("LastName", value)
        End Set
    End Property
End Class

Public Class JournalItem
    Inherits OutlookItem

    Friend Sub New(ByVal app As Application, ByVal e As XElement)
        MyBase.New(app, e)
    End Sub

    ''' <summary>The user properties that ItemProperties.Add has given this item.</summary>
    Public ReadOnly Property ItemProperties() As ItemProperties
        Get
            ' Only properties marked as user properties are listed here, whereas Outlook's
            ' collection also holds every built-in property, so Count and positions differ from
            ' Outlook.
            Dim names As New List(Of String)
            For Each p As XElement In Element.Elements("property")
                If p.Attribute("user") IsNot Nothing Then names.Add(CStr(p.Attribute("name")))
            Next
            Return New ItemProperties(Me, names)
        End Get
    End Property

    Public ReadOnly Property Links() As Links
        Get
            Return New Links(Me)
        End Get
    End Property

    Public Property Type() As String
        Get
            Return GetValue("Type")
        End Get
        Set(ByVal value As String)
            SetValue("Type", value)
        End Set
    End Property

    Public Property Companies() As String
        Get
            Return GetValue("Companies")
        End Get
        Set(ByVal value As String)
            SetValue("Companies", value)
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return GetValue("Subject")
        End Get
        Set(ByVal value As String)
            SetValue("Subject", value)
        End Set
    End Property

    Public Property Body() As String
        Get
            Return GetValue("Body")
        End Get
        Set(ByVal value As String)
            SetValue("Body", value)
        End Set
    End Property

    Public Property Start() As Date
        Get
            Return GetDate("Start")
        End Get
        Set(ByVal value As Date)
            SetValue("Start", value)
        End Set
    End Property

    Public Property [End]() As Date
        Get
            Return GetDate("End")
        End Get
        Set(ByVal value As Date)
            SetValue("End", value)
        End Set
    End Property
End Class

''' <summary>A journal item's links: each is a "link" element naming the linked item's ID.</summary>
Public Class Links
    Private _item As OutlookItem

    Friend Sub New(ByVal item As OutlookItem)
        _item = item
    End Sub

    Public Sub Add(ByVal item As Object)
        ' This Add returns nothing, whereas Outlook's returns the new Link.
        _item.Element.Add(New XElement("link", New XAttribute("entryid", item.EntryID)))
    End Sub
End Class
