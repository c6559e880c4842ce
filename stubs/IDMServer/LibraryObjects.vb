' Stand-in for the IDM library client (the IDMObjects COM objects) and the Image Services library
' server behind it: the objects the connector receives. Each inherits its ComImport class, so it is
' a COM object the connector may release, and overrides only the members the connector calls.

''' <summary>
''' What New Neighborhood gives (through a COM wrapper): the catalog's libraries.
''' </summary>
Friend Class NeighborhoodServer
    Implements Neighborhood

    Public ReadOnly Property Libraries As ObjectSet Implements IFnNeighborhoodDual.Libraries
        Get
            Return New LibrarySet(IDMServer.Catalog.Elements("library").Select(Function(l) New ISLibrary(l.@name)).ToList())
        End Get
    End Property

    Public Function get_DefaultLibrary() As Library Implements IFnNeighborhoodDual.get_DefaultLibrary
        ' This stub serves no default library: the getter throws NotImplementedException, whereas
        ' an IDMObjects Neighborhood returns its default library.
        Throw New NotImplementedException()
    End Function

    Public Sub set_DefaultLibrary(ppVal As Object) Implements IFnNeighborhoodDual.set_DefaultLibrary
        Throw New NotImplementedException()
    End Sub

    Public Function get_NetworkLibrary() As Library Implements IFnNeighborhoodDual.get_NetworkLibrary
        Throw New NotImplementedException()
    End Function

    Public Sub set_NetworkLibrary(ppVal As Object) Implements IFnNeighborhoodDual.set_NetworkLibrary
        Throw New NotImplementedException()
    End Sub

    Public Function Add(pIUnk As Object, Optional Label As Object = Nothing) As Boolean Implements IFnNeighborhoodDual.Add
        Throw New NotImplementedException()
    End Function

    Public Function Remove(pIUnk As Object) As Boolean Implements IFnNeighborhoodDual.Remove
        Throw New NotImplementedException()
    End Function
End Class

''' <summary>
''' The libraries, as Neighborhood.Libraries hands them back through its COM wrapper. A plain class:
''' an object of a ComImport class can't be handed back that way (its inner object answers no
''' QueryInterface for ObjectSet), and the connector never releases this set.
''' </summary>
Friend Class LibrarySet
    Implements ObjectSet
    Private ReadOnly m_oItems As List(Of ISLibrary)

    Public Sub New(items As List(Of ISLibrary))
        m_oItems = items
    End Sub

    Public ReadOnly Property Count As Integer Implements IFnObjSetDual.Count
        Get
            Return m_oItems.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Object Implements IFnObjSetDual.Item
        Get
            Return m_oItems(CInt(Index) - 1)
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IFnObjSetDual.GetEnumerator, IEnumerable.GetEnumerator
        Return m_oItems.GetEnumerator()
    End Function

    Public Sub Add(Item As Object, Optional before As Object = Nothing, Optional after As Object = Nothing) Implements IFnObjSetDual.Add
        Throw New NotImplementedException()
    End Sub

    Public Sub Remove(Index As Object) Implements IFnObjSetDual.Remove
        Throw New NotImplementedException()
    End Sub
End Class

''' <summary>
''' A library of the catalog; its session lives in IDMServer.
''' </summary>
Friend Class ISLibrary
    Inherits LibraryClass
    Private ReadOnly m_strName As String

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(name As String)
        m_strName = name
    End Sub

    Public Overrides ReadOnly Property Name As String
        Get
            Return m_strName
        End Get
    End Property

    Public Overrides ReadOnly Property SystemType As idmSysTypeOptions
        Get
            Return CType([Enum].Parse(GetType(idmSysTypeOptions), IDMServer.Library(m_strName).@systemType), idmSysTypeOptions)
        End Get
    End Property

    Public Overrides ReadOnly Property ActiveUser As User
        Get
            Dim session = IDMServer.ActiveUser(m_strName)
            ' The user's Name here is the whole session key, "user:session number", not the bare
            ' user name that a User of the IDMObjects library reports.
            Return If(session Is Nothing, Nothing, New ISUser(session))
        End Get
    End Property

    Public Overrides Function Logon(Optional Username As Object = Nothing, Optional Password As Object = Nothing, Optional Group As Object = Nothing, Optional Options As idmLibraryLogon = idmLibraryLogon.idmLogonOptNoUI) As Boolean
        ' Group and Options are ignored, so no logon dialog ever appears, even though IDMObjects
        ' can show one for the options that ask for it. The result rests only on the catalog
        ' listing this user and password for the library.
        Return IDMServer.Logon(m_strName, CStr(Username), CStr(Password))
    End Function

    Public Overrides Sub Logoff()
        IDMServer.Logoff(m_strName)
    End Sub

    Public Overrides Function GetState([Option] As idmLibraryState) As Boolean
        Select Case [Option]
            Case idmLibraryState.idmLibraryLoggedOn
                Return IDMServer.ActiveUser(m_strName) IsNot Nothing
            Case idmLibraryState.idmLibraryCanAddRootLevelFolders
                Return IDMServer.UserMay(m_strName, "canAddFolders")
            Case idmLibraryState.idmLibraryCanAddDocuments
                Return IDMServer.UserMay(m_strName, "canAddDocuments")
        End Select
        Return False
    End Function

    Public Overrides Function FilterClassDescriptions(ObjType As idmObjectType, Optional Options As idmLibraryFilterClass = idmLibraryFilterClass.idmFilterClassAll) As ObjectSet
        If ObjType <> idmObjectType.idmObjTypeDocument Then Throw New NotSupportedException("Only document classes are kept.")
        Return New ISObjectSet(IDMServer.Library(m_strName).Elements("class").
            Where(Function(c) Options <> idmLibraryFilterClass.idmFilterClassAllowsInstance OrElse IDMServer.Flag(c, "allowsInstance", True)).
            Select(Function(c) New ISClassDescription(c)))
    End Function

    ''' <summary>
    ''' The folders under "/" (all of them active).
    ''' </summary>
    Public Overrides Function FilterFolders(FolderSpecification As Object, Optional [Option] As idmFolderStatus = idmFolderStatus.idmFolderStatusBoth) As ObjectSet
        IDMServer.RequireSession(m_strName)
        ' Only the root specification "/" is accepted, and any other folder path throws
        ' NotSupportedException, while IDMObjects also filters folders below the root.
        If CStr(FolderSpecification) <> "/" Then Throw New NotSupportedException("Only the folders under ""/"" are kept.")
        Return New ISObjectSet(IDMServer.Folders(m_strName).Elements("folder").Select(Function(f) New ISFolder(m_strName, f.@name)))
    End Function

    ''' <summary>
    ''' A new folder, or a new document of the class ClassIdent names; neither is stored before SaveNew.
    ''' </summary>
    Public Overrides Function CreateObject(ObjType As idmObjectType, ClassIdent As Object, Optional [Option] As Object = Nothing, Optional OptionEx1 As Object = Nothing, Optional OptionEx2 As Object = Nothing) As GenericObject
        IDMServer.RequireSession(m_strName)
        Select Case ObjType
            Case idmObjectType.idmObjTypeFolder
                Return New ISFolder(m_strName, Nothing)
            Case idmObjectType.idmObjTypeDocument
                Return New ISDocument(m_strName, CStr(ClassIdent))
        End Select
        Throw New NotSupportedException("Only folders and documents are made.")
    End Function
End Class

Friend Class ISObjectSet
    Inherits ObjectSetClass
    Private ReadOnly m_oItems As List(Of Object)

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(items As IEnumerable(Of Object))
        m_oItems = items.ToList()
    End Sub

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return m_oItems.Count
        End Get
    End Property

    ''' <summary>
    ''' Counts from 1.
    ''' </summary>
    Default Public Overrides ReadOnly Property Item(Index As Object) As Object
        Get
            Return m_oItems(CInt(Index) - 1)
        End Get
    End Property

    Public Overrides Function GetEnumerator() As IEnumerator
        Return m_oItems.GetEnumerator()
    End Function
End Class

Friend Class ISUser
    Inherits UserClass
    Private ReadOnly m_strName As String

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(name As String)
        m_strName = name
    End Sub

    Public Overrides ReadOnly Property Name As String
        Get
            Return m_strName
        End Get
    End Property
End Class

''' <summary>
''' A document class of the catalog.
''' </summary>
Friend Class ISClassDescription
    Inherits ClassDescriptionClass
    Private ReadOnly m_oClass As XElement

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(documentClass As XElement)
        m_oClass = documentClass
    End Sub

    Public Overrides ReadOnly Property Name As String
        Get
            Return m_oClass.@name
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyDescriptions As PropertyDescriptions
        Get
            Return New ISPropertyDescriptions(m_oClass.Elements("property").Select(Function(p) New ISPropertyDescription(p)))
        End Get
    End Property
End Class

Friend Class ISPropertyDescriptions
    Inherits PropertyDescriptionsClass
    Private ReadOnly m_oItems As List(Of ISPropertyDescription)

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(items As IEnumerable(Of ISPropertyDescription))
        m_oItems = items.ToList()
    End Sub

    Public Overrides Function GetEnumerator() As IEnumerator
        Return m_oItems.GetEnumerator()
    End Function
End Class

''' <summary>
''' A property description of the catalog.
''' </summary>
Friend Class ISPropertyDescription
    Inherits PropertyDescriptionClass
    Private ReadOnly m_oProperty As XElement

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(description As XElement)
        m_oProperty = description
    End Sub

    Public Overrides ReadOnly Property Name As String
        Get
            Return m_oProperty.@name
        End Get
    End Property

    Public Overrides ReadOnly Property TypeID As idmTypeID
        Get
            Return ISProperty.TypeIDOf(m_oProperty)
        End Get
    End Property

    Public Overrides ReadOnly Property Size As Integer
        Get
            Return CInt(m_oProperty.@size)
        End Get
    End Property

    Public Overrides ReadOnly Property Choices As Choices
        Get
            Return New ISChoices(m_oProperty.Elements("choice").Select(Function(c) New ISChoice(CShort(c.@id), c.@value)))
        End Get
    End Property

    Public Overrides Function GetState([Option] As idmPropDescState) As Boolean
        Select Case [Option]
            Case idmPropDescState.idmPropRequired
                Return IDMServer.Flag(m_oProperty, "required", False)
            Case idmPropDescState.idmPropReadOnly
                Return IDMServer.Flag(m_oProperty, "readOnly", False)
            Case idmPropDescState.idmPropCustom
                Return IDMServer.Flag(m_oProperty, "custom", False)
        End Select
        Return False
    End Function
End Class

Friend Class ISChoices
    Inherits ChoicesClass
    Private ReadOnly m_oItems As List(Of ISChoice)

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(items As IEnumerable(Of ISChoice))
        m_oItems = items.ToList()
    End Sub

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return m_oItems.Count
        End Get
    End Property

    ''' <summary>
    ''' Counts from 0, as the connector reads it.
    ''' </summary>
    Default Public Overrides ReadOnly Property Item(Index As Object) As Choice
        Get
            Return m_oItems(CInt(Index))
        End Get
    End Property
End Class

Friend Class ISChoice
    Inherits ChoiceClass
    Private ReadOnly m_oID As Short
    Private ReadOnly m_strValue As String

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(id As Short, value As String)
        m_oID = id
        m_strValue = value
    End Sub

    Public Overrides ReadOnly Property ID As Object
        Get
            Return m_oID
        End Get
    End Property

    Public Overrides ReadOnly Property Value As String
        Get
            Return m_strValue
        End Get
    End Property
End Class
