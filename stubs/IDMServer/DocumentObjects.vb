' Stand-in for the IDM library client (the IDMObjects COM objects) and the Image Services library
' server behind it: documents, their properties and folders, kept in the store folder.

''' <summary>
''' A document of a class; SaveNew stores its pages, Save its property values.
''' </summary>
Friend Class ISDocument
    Inherits DocumentClass
    Implements GenericObject
    Private ReadOnly m_strLibrary As String
    Private ReadOnly m_strClass As String
    Private ReadOnly m_oProperties As List(Of ISProperty)
    Private m_iId As Integer

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(library As String, className As String)
        m_strLibrary = library
        m_strClass = className
        Dim oClass = DocumentClassElement()
        m_oProperties = If(oClass Is Nothing, New List(Of ISProperty), oClass.Elements("property").Select(Function(p) New ISProperty(p)).ToList())
    End Sub

    ''' <summary>
    ''' 0 until SaveNew. (A property, not a field: Mono reads a field of another COM object through
    ''' a remoting proxy, which fails.)
    ''' </summary>
    Friend ReadOnly Property Id As Integer
        Get
            Return m_iId
        End Get
    End Property

    Private Function DocumentClassElement() As XElement
        Return IDMServer.Library(m_strLibrary).Elements("class").FirstOrDefault(Function(c) c.@name = m_strClass)
    End Function

    Public Overrides ReadOnly Property Properties As Properties
        Get
            Return New ISProperties(m_oProperties)
        End Get
    End Property

    ''' <summary>
    ''' Stores the page files (a string or an array of them) under a new document ID. The class must
    ''' exist and allow instances, and the user must be allowed to add documents.
    ''' </summary>
    Public Overrides Sub SaveNew(Optional Files As Object = Nothing, Optional SaveNewOptions As Object = Nothing)
        IDMServer.RequireSession(m_strLibrary)
        If m_iId <> 0 Then Throw New InvalidOperationException("The document is saved already.")
        Dim oClass = DocumentClassElement()
        If oClass Is Nothing OrElse Not IDMServer.Flag(oClass, "allowsInstance", True) Then Throw New UnauthorizedAccessException("No document of class " & m_strClass & " can be added.")
        If Not IDMServer.UserMay(m_strLibrary, "canAddDocuments") Then Throw New UnauthorizedAccessException("The user may not add documents.")
        Dim paths = If(TypeOf Files Is String, {CStr(Files)}, CType(Files, IEnumerable).Cast(Of Object)().Select(Function(f) CStr(f)))
        m_iId = IDMServer.AddDocument(m_strLibrary, paths)
    End Sub

    ''' <summary>
    ''' Writes the class and the property values to properties.xml beside the pages.
    ''' </summary>
    Public Overrides Sub Save()
        IDMServer.RequireSession(m_strLibrary)
        If Id = 0 Then Throw New InvalidOperationException("The document has no pages yet: SaveNew comes first.")
        Dim missing = m_oProperties.FirstOrDefault(Function(p) p.Required AndAlso p.Value Is Nothing)
        If missing IsNot Nothing Then Throw New InvalidOperationException(missing.Name & " needs a value.")
        Dim oDocument = New XElement("document", New XAttribute("class", m_strClass),
            m_oProperties.Select(Function(p) New XElement("property", New XAttribute("name", p.Name), New XAttribute("value", p.Text))))
        oDocument.Save(Path.Combine(IDMServer.DocumentFolder(m_strLibrary, Id), "properties.xml"))
    End Sub
End Class

Friend Class ISProperties
    Inherits PropertiesClass
    Private ReadOnly m_oItems As List(Of ISProperty)

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(items As List(Of ISProperty))
        m_oItems = items
    End Sub

    Public Overrides Function GetEnumerator() As IEnumerator
        Return m_oItems.GetEnumerator()
    End Function
End Class

''' <summary>
''' A property of a document; setting its value converts it to the type of its description.
''' </summary>
Friend Class ISProperty
    Inherits PropertyClass
    Private ReadOnly m_oDescription As XElement
    Private m_oValue As Object

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    Public Sub New(description As XElement)
        m_oDescription = description
    End Sub

    Friend Shared Function TypeIDOf(description As XElement) As idmTypeID
        Return CType([Enum].Parse(GetType(idmTypeID), description.@type), idmTypeID)
    End Function

    Public Overrides ReadOnly Property Name As String
        Get
            Return m_oDescription.@name
        End Get
    End Property

    Friend ReadOnly Property Required As Boolean
        Get
            Return IDMServer.Flag(m_oDescription, "required", False)
        End Get
    End Property

    ''' <summary>
    ''' Empty (Nothing or DBNull) clears the value. A date keeps its date, a number becomes a Double,
    ''' a character takes a letter or its character code, which must be one of the choice IDs, and a
    ''' string may not be longer than the size.
    ''' </summary>
    Public Overrides Property Value As Object
        Get
            Return m_oValue
        End Get
        Set(value As Object)
            If IDMServer.Flag(m_oDescription, "readOnly", False) Then Throw New InvalidOperationException(Name & " is read-only.")
            If value Is Nothing OrElse IsDBNull(value) Then
                m_oValue = Nothing
                Return
            End If
            Select Case TypeIDOf(m_oDescription)
                Case idmTypeID.idmTypeDate
                    m_oValue = CDate(value).Date
                Case idmTypeID.idmTypeDouble
                    m_oValue = CDbl(value)
                Case idmTypeID.idmTypeCharacter
                    Dim letter = If(TypeOf value Is String, CStr(value), ChrW(CInt(value)).ToString())
                    If letter.Length <> 1 OrElse Not m_oDescription.Elements("choice").Any(Function(c) CInt(c.@id) = AscW(letter)) Then Throw New ArgumentException(value.ToString() & " is no choice of " & Name & ".")
                    m_oValue = letter
                Case Else
                    Dim text = CStr(value)
                    If text.Length > CInt(m_oDescription.@size) Then Throw New ArgumentException(Name & " takes at most " & m_oDescription.@size & " characters.")
                    m_oValue = text
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The value as stored: a date as yyyy-MM-dd, a number in invariant form.
    ''' </summary>
    Friend ReadOnly Property Text As String
        Get
            If TypeOf m_oValue Is Date Then Return CDate(m_oValue).ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            If TypeOf m_oValue Is Double Then Return XmlConvert.ToString(CDbl(m_oValue))
            Return If(CStr(m_oValue), "")
        End Get
    End Property
End Class

''' <summary>
''' A folder under "/", kept in the library's folders.xml with the IDs of the documents filed in it.
''' </summary>
Friend Class ISFolder
    Inherits FolderClass
    Implements GenericObject
    Private ReadOnly m_strLibrary As String
    Private m_strName As String
    Private m_bSaved As Boolean

    Shared Sub New()
        ExtensibleClassFactory.RegisterObjectCreationCallback(Function(aggregator) Marshal.GetIUnknownForObject(New Object()))
    End Sub

    ''' <summary>
    ''' A name of Nothing makes a new folder, which SaveNew adds.
    ''' </summary>
    Public Sub New(library As String, name As String)
        m_strLibrary = library
        m_strName = name
        m_bSaved = name IsNot Nothing
    End Sub

    Public Overrides Property Name As String
        Get
            Return m_strName
        End Get
        Set(value As String)
            If m_bSaved Then Throw New NotSupportedException("A saved folder keeps its name.")
            m_strName = value
        End Set
    End Property

    Private Function Saved(folders As XElement) As XElement
        Return folders.Elements("folder").FirstOrDefault(Function(f) f.@name = m_strName)
    End Function

    Public Overrides Sub SaveNew(Optional Options As Object = Nothing)
        IDMServer.RequireSession(m_strLibrary)
        If m_bSaved Then Throw New InvalidOperationException("The folder is saved already.")
        If String.IsNullOrEmpty(m_strName) Then Throw New InvalidOperationException("A folder needs a name.")
        If Not IDMServer.UserMay(m_strLibrary, "canAddFolders") Then Throw New UnauthorizedAccessException("The user may not add folders.")
        Dim folders = IDMServer.Folders(m_strLibrary)
        If Saved(folders) IsNot Nothing Then Throw New InvalidOperationException("Folder " & m_strName & " exists already.")
        folders.Add(New XElement("folder", New XAttribute("name", m_strName)))
        IDMServer.SaveFolders(m_strLibrary, folders)
        m_bSaved = True
    End Sub

    Public Overrides Function GetState([Option] As idmFolderState) As Boolean
        If [Option] <> idmFolderState.idmFolderCanFileIn OrElse IDMServer.ActiveUser(m_strLibrary) Is Nothing Then Return False
        Dim folder = Saved(IDMServer.Folders(m_strLibrary))
        Return folder IsNot Nothing AndAlso IDMServer.Flag(folder, "fileIn", True)
    End Function

    ''' <summary>
    ''' Records a saved document of this library as filed in the folder.
    ''' </summary>
    Public Overrides Sub File(ObjectToFile As Object)
        IDMServer.RequireSession(m_strLibrary)
        Dim document = TryCast(ObjectToFile, ISDocument)
        If document Is Nothing OrElse document.Id = 0 Then Throw New InvalidOperationException("Only a saved document can be filed.")
        Dim folders = IDMServer.Folders(m_strLibrary)
        Dim folder = Saved(folders)
        If folder Is Nothing Then Throw New InvalidOperationException("Folder " & m_strName & " is not saved.")
        If Not IDMServer.Flag(folder, "fileIn", True) Then Throw New UnauthorizedAccessException("Nothing can be filed in " & m_strName & ".")
        If Not folder.Elements("document").Any(Function(d) d.@id = CStr(document.Id)) Then folder.Add(New XElement("document", New XAttribute("id", document.Id)))
        IDMServer.SaveFolders(m_strLibrary, folders)
    End Sub
End Class
