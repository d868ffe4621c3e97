' Stand-in for Outlook's automation objects (ProgId "Outlook.Application"), a host program that isn't here.
' VB's CreateObject("Outlook.Application") finds Application by its ProgId among the assemblies of the
' application folder. Only what the suite calls is here: the MAPI namespace, the default contacts (10) and
' calendar (9) folders, subfolders, contact, distribution list and appointment items. Every Save writes all folders to one XML
' file, named by the environment variable SELMEVIO_OUTLOOK (default: Outlook.xml in the user's local
' application data folder, under selmevio), and each new Application loads it back.

Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace Outlook

    <ProgId("Outlook.Application")> Public Class Application

        Private mNamespace As [NameSpace]

        ''' <summary>One session a program: items that CreateItem saves show in the folders it hands out.</summary>
        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            If mNamespace Is Nothing Then mNamespace = New [NameSpace]()
            Return mNamespace
        End Function

        ''' <summary>A new unsaved item (1 appointment, else contact); Save files it in its default folder.</summary>
        Public Function CreateItem(ByVal itemType As Integer) As Object
            ' In this stub, 1 gives an appointment and any other type gives a contact. In Outlook,
            ' 0 gives a mail item and 7 a distribution list.
            Return GetNamespace("MAPI").GetDefaultFolder(If(itemType = 1, 9, 10)).Items.Add(itemType)
        End Function

    End Class

    Public Class [NameSpace]

        Private ReadOnly mFolders As New List(Of MAPIFolder)

        Public Shared ReadOnly Property FileName As String
            Get
                Dim name As String = Environment.GetEnvironmentVariable("SELMEVIO_OUTLOOK")
                If String.IsNullOrEmpty(name) Then name = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "selmevio", "Outlook.xml")
                Return name
            End Get
        End Property

        Friend Sub New()
            If File.Exists(FileName) Then
                For Each x As XElement In XDocument.Load(FileName).Root.Elements("Folder")
                    mFolders.Add(MAPIFolder.FromXml(x, Me, Nothing))
                Next
            End If
        End Sub

        Public Function GetDefaultFolder(ByVal folderType As Integer) As MAPIFolder
            Dim folder As MAPIFolder = mFolders.FirstOrDefault(Function(f) f.DefaultItemType = folderType)
            If folder Is Nothing Then
                ' Any folder type other than 9 gives a folder named Contacts here. In Outlook, 6,
                ' for example, gives the Inbox.
                folder = New MAPIFolder(If(folderType = 9, "Calendar", "Contacts"), folderType, Me, Nothing)
                mFolders.Add(folder)
            End If
            Return folder
        End Function

        Friend Sub Save()
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(FileName)))
            Call New XDocument(New XElement("Outlook", mFolders.Select(Function(f) f.ToXml()))).Save(FileName)
        End Sub

    End Class

    Public Class MAPIFolder

        Public ReadOnly Property Name As String
        Public ReadOnly Property DefaultItemType As Integer
        Public ReadOnly Property Parent As Object
        Public ReadOnly Property Folders As New Folders(Me)
        Public ReadOnly Property Items As New Items(Me)
        Friend ReadOnly Store As [NameSpace]

        Friend Sub New(ByVal name As String, ByVal folderType As Integer, ByVal store As [NameSpace], ByVal parent As MAPIFolder)
            Me.Name = name
            Me.DefaultItemType = folderType
            Me.Store = store
            Me.Parent = If(parent, CObj(store))
        End Sub

        Friend Function ToXml() As XElement
            Return New XElement("Folder", New XAttribute("Name", Name), New XAttribute("Type", DefaultItemType),
                                Items.List.Select(Function(i) i.ToXml()), Folders.List.Select(Function(f) f.ToXml()))
        End Function

        Friend Shared Function FromXml(ByVal x As XElement, ByVal store As [NameSpace], ByVal parent As MAPIFolder) As MAPIFolder
            Dim folder As New MAPIFolder(x.@Name, CInt(x.@Type), store, parent)
            For Each i As XElement In x.Elements("Item")
                folder.Items.List.Add(OutlookItem.FromXml(i, folder))
            Next
            For Each f As XElement In x.Elements("Folder")
                folder.Folders.List.Add(FromXml(f, store, folder))
            Next
            Return folder
        End Function

    End Class

    ''' <summary>Subfolders, numbered from 1 as in Outlook.</summary>
    Public Class Folders
        Implements IEnumerable

        Friend ReadOnly List As New List(Of MAPIFolder)
        Private ReadOnly mOwner As MAPIFolder

        Friend Sub New(ByVal owner As MAPIFolder)
            mOwner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MAPIFolder
            Get
                Return List(index - 1)
            End Get
        End Property

        Public Function Add(ByVal name As String, Optional ByVal folderType As Integer = 0) As MAPIFolder
            Dim folder As New MAPIFolder(name, If(folderType = 0, mOwner.DefaultItemType, folderType), mOwner.Store, mOwner)
            List.Add(folder)
            mOwner.Store.Save()
            Return folder
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function

    End Class

    ''' <summary>The saved items of a folder, numbered from 1 as in Outlook.</summary>
    Public Class Items
        Implements IEnumerable

        Friend ReadOnly List As New List(Of OutlookItem)
        Private ReadOnly mOwner As MAPIFolder

        Friend Sub New(ByVal owner As MAPIFolder)
            mOwner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return List(index - 1)
            End Get
        End Property

        ''' <summary>A new item of the folder (1 appointment, 2 contact); it joins the folder on Save.</summary>
        Public Function Add(Optional ByVal itemType As Object = Nothing) As Object
            Dim kind As Integer = If(itemType Is Nothing, If(mOwner.DefaultItemType = 9, 1, 2), CInt(itemType))
            ' Kind 1 makes an appointment and any other kind makes a contact in this stub. In
            ' Outlook, 7 makes a distribution list.
            Dim item As OutlookItem = If(kind = 1, CType(New AppointmentItem, OutlookItem), New ContactItem)
            item.Parent = mOwner
            Return item
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

    End Class

    ''' <summary>An item's public String, Date and Boolean properties are what the file keeps.</summary>
    Public MustInherit Class OutlookItem

        Public Property Parent As MAPIFolder
        Public Property CreationTime As Date = Date.Now
        Public Property LastModificationTime As Date = Date.Now
        Public Property Body As String = ""

        ''' <summary>Outlook's object class: 26 appointment, 40 contact, 69 distribution list.</summary>
        Public ReadOnly Property [Class] As Integer
            Get
                Return If(TypeOf Me Is AppointmentItem, 26, If(TypeOf Me Is ContactItem, 40, 69))
            End Get
        End Property

        Public Sub Save()
            LastModificationTime = Date.Now
            ' Outlook reads an unset text back as "", never Nothing.
            For Each p As PropertyInfo In Fields().Where(Function(f) f.PropertyType Is GetType(String) AndAlso f.GetValue(Me) Is Nothing)
                p.SetValue(Me, "")
            Next
            If Not Parent.Items.List.Contains(Me) Then Parent.Items.List.Add(Me)
            Parent.Store.Save()
        End Sub

        Private Function Fields() As IEnumerable(Of PropertyInfo)
            Return [GetType]().GetProperties().Where(Function(p) p.CanWrite AndAlso (p.PropertyType Is GetType(String) OrElse p.PropertyType Is GetType(Date) OrElse p.PropertyType Is GetType(Boolean)))
        End Function

        Friend Function ToXml() As XElement
            Return New XElement("Item", New XAttribute("Class", [GetType]().Name),
                                Fields().Select(Function(p) New XElement(p.Name, If(TypeOf p.GetValue(Me) Is Date, CDate(p.GetValue(Me)).ToString("o"), p.GetValue(Me)))))
        End Function

        Friend Shared Function FromXml(ByVal x As XElement, ByVal folder As MAPIFolder) As OutlookItem
            Dim item As OutlookItem = If(x.@Class = "AppointmentItem", CType(New AppointmentItem, OutlookItem), If(x.@Class = "DistListItem", New DistListItem, New ContactItem))
            item.Parent = folder
            For Each p As PropertyInfo In item.Fields()
                Dim v As XElement = x.Element(p.Name)
                If v Is Nothing Then Continue For
                If p.PropertyType Is GetType(Date) Then
                    p.SetValue(item, Date.Parse(v.Value, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind))
                Else
                    p.SetValue(item, Convert.ChangeType(v.Value, p.PropertyType, Globalization.CultureInfo.InvariantCulture))
                End If
            Next
            Return item
        End Function

    End Class

    Public Class AppointmentItem
        Inherits OutlookItem

        Public Property Subject As String = ""
        Public Property Location As String = ""
        Public Property Start As Date = Date.Now
        Public Property [End] As Date = Date.Now
        Public Property AllDayEvent As Boolean

    End Class

    ''' <summary>A distribution list, which can lie among the contacts.</summary>
    Public Class DistListItem
        Inherits OutlookItem

        Public Property DLName As String = ""

    End Class

    ''' <summary>Unset dates read as 1 January 4501, as in Outlook.</summary>
    Public Class ContactItem
        Inherits OutlookItem

        Public Property FirstName As String = ""
        Public Property MiddleName As String = ""
        Public Property LastName As String = ""
        Public Property NickName As String = ""
        Public Property Suffix As String = ""
        Public Property Title As String = ""
        Public Property CompanyName As String = ""
        Public Property Department As String = ""
        Public Property JobTitle As String = ""
        Public Property Birthday As Date = #1/1/4501#
        Public Property Anniversary As Date = #1/1/4501#
        Public Property AssistantTelephoneNumber As String = ""
        Public Property BusinessFaxNumber As String = ""
        Public Property Business2TelephoneNumber As String = ""
        Public Property BusinessTelephoneNumber As String = ""
        Public Property CallbackTelephoneNumber As String = ""
        Public Property CarTelephoneNumber As String = ""
        Public Property Home2TelephoneNumber As String = ""
        Public Property HomeFaxNumber As String = ""
        Public Property HomeTelephoneNumber As String = ""
        Public Property ISDNNumber As String = ""
        Public Property MobileTelephoneNumber As String = ""
        Public Property OtherFaxNumber As String = ""
        Public Property OtherTelephoneNumber As String = ""
        Public Property PagerNumber As String = ""
        Public Property PrimaryTelephoneNumber As String = ""
        Public Property RadioTelephoneNumber As String = ""
        Public Property TelexNumber As String = ""
        Public Property TTYTDDTelephoneNumber As String = ""
        Public Property Email1Address As String = ""
        Public Property Email2Address As String = ""
        Public Property Email3Address As String = ""
        Public Property InternetFreeBusyAddress As String = ""
        Public Property BusinessHomePage As String = ""
        Public Property WebPage As String = ""
        Public Property BusinessAddressCity As String = ""
        Public Property BusinessAddressCountry As String = ""
        Public Property BusinessAddressPostalCode As String = ""
        Public Property BusinessAddressState As String = ""
        Public Property BusinessAddressStreet As String = ""
        Public Property HomeAddressCity As String = ""
        Public Property HomeAddressCountry As String = ""
        Public Property HomeAddressPostalCode As String = ""
        Public Property HomeAddressState As String = ""
        Public Property HomeAddressStreet As String = ""
        Public Property OtherAddressCity As String = ""
        Public Property OtherAddressCountry As String = ""
        Public Property OtherAddressPostalCode As String = ""
        Public Property OtherAddressState As String = ""
        Public Property OtherAddressStreet As String = ""

    End Class

End Namespace
