' Stand-in for the IDM library client (the IDMObjects COM objects) and the Image Services library
' server behind it. A catalog file names the libraries, their users, document classes and folders;
' the folders and documents made through it live in a store folder, so a later run reads them back.

''' <summary>
''' The library server: catalog, process-wide sessions and the store folder.
''' </summary>
Public Class IDMServer
    Friend Shared Catalog As XElement
    Friend Shared Store As String
    ' Library name -> "user:session number" of the session logged on to it. A session belongs to
    ' the library for the whole process, so every Neighborhood sees it.
    Private Shared ReadOnly Sessions As New Dictionary(Of String, String)
    Private Shared SessionCount As Integer

    ''' <summary>
    ''' Serves New Neighborhood from this stand-in, (re)loads the catalog and logs every library off.
    ''' </summary>
    Public Shared Sub Start(catalogFile As String, storeFolder As String)
        Dim table = CType(GetType(ExtensibleClassFactory).GetField("hashtable", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Hashtable)
        table(GetType(NeighborhoodClass)) = New ObjectCreationDelegate(Function(aggregator) Marshal.GetIUnknownForObject(New NeighborhoodServer()))
        Catalog = XElement.Load(catalogFile)
        Store = storeFolder
        Directory.CreateDirectory(storeFolder)
        Sessions.Clear()
    End Sub

    Friend Shared Function Library(name As String) As XElement
        Return Catalog.Elements("library").First(Function(l) l.@name = name)
    End Function

    ''' <summary>
    ''' A true/false attribute of the catalog, or defaultValue when it is absent.
    ''' </summary>
    Friend Shared Function Flag(element As XElement, name As String, defaultValue As Boolean) As Boolean
        Dim attribute = element.Attribute(name)
        Return If(attribute Is Nothing, defaultValue, XmlConvert.ToBoolean(attribute.Value))
    End Function

    ''' <summary>
    ''' "user:session number" of the library's session, or Nothing when it is logged off.
    ''' </summary>
    Friend Shared Function ActiveUser(library As String) As String
        Dim user As String = Nothing
        Sessions.TryGetValue(library, user)
        Return user
    End Function

    ''' <summary>
    ''' A new session for a user and password the catalog lists for the library; False otherwise.
    ''' </summary>
    Friend Shared Function Logon(library As String, user As String, password As String) As Boolean
        If Not IDMServer.Library(library).Elements("user").Any(Function(u) u.@name = user AndAlso u.@password = password) Then Return False
        SessionCount += 1
        Sessions(library) = user & ":" & SessionCount
        Return True
    End Function

    Friend Shared Sub Logoff(library As String)
        Sessions.Remove(library)
    End Sub

    ''' <summary>
    ''' Whether the session's user has the right the attribute names (allowed unless the catalog says
    ''' false). False when the library is logged off.
    ''' </summary>
    Friend Shared Function UserMay(library As String, right As String) As Boolean
        Dim session = ActiveUser(library)
        If session Is Nothing Then Return False
        Dim name = session.Substring(0, session.LastIndexOf(":"c))
        Return Flag(IDMServer.Library(library).Elements("user").First(Function(u) u.@name = name), right, True)
    End Function

    Friend Shared Sub RequireSession(library As String)
        If ActiveUser(library) Is Nothing Then Throw New InvalidOperationException("Library " & library & " is not logged on.")
    End Sub

    Friend Shared Function LibraryFolder(library As String) As String
        Return Directory.CreateDirectory(Path.Combine(Store, library)).FullName
    End Function

    ''' <summary>
    ''' The folders under "/": the store's folders.xml once a folder was made or filed in, else the
    ''' catalog's.
    ''' </summary>
    Friend Shared Function Folders(library As String) As XElement
        Dim file = Path.Combine(LibraryFolder(library), "folders.xml")
        If IO.File.Exists(file) Then Return XElement.Load(file)
        Return New XElement("folders", IDMServer.Library(library).Elements("folder"))
    End Function

    Friend Shared Sub SaveFolders(library As String, folders As XElement)
        folders.Save(Path.Combine(LibraryFolder(library), "folders.xml"))
    End Sub

    ''' <summary>
    ''' Copies the page files into a new document folder of the store and returns its ID. A path that
    ''' names a folder stands for the files in it, in name order.
    ''' </summary>
    Friend Shared Function AddDocument(library As String, paths As IEnumerable(Of String)) As Integer
        Dim pages = paths.Where(Function(p) Not String.IsNullOrEmpty(p)).SelectMany(
            Function(p) If(Directory.Exists(p), Directory.GetFiles(p).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray(), {p})).ToList()
        If pages.Count = 0 Then Throw New ArgumentException("A document needs at least one page file.")
        Dim missing = pages.FirstOrDefault(Function(p) Not IO.File.Exists(p))
        If missing IsNot Nothing Then Throw New FileNotFoundException("No such page file.", missing)

        Dim ids = Directory.GetDirectories(LibraryFolder(library)).Select(Function(d) Path.GetFileName(d)).Where(Function(n) n.All(AddressOf Char.IsDigit))
        Dim id = If(ids.Any(), ids.Max(Function(n) CInt(n)) + 1, 1)
        Dim folder = Directory.CreateDirectory(DocumentFolder(library, id)).FullName
        For page = 1 To pages.Count
            IO.File.Copy(pages(page - 1), Path.Combine(folder, page.ToString("000") & "_" & Path.GetFileName(pages(page - 1))))
        Next
        Return id
    End Function

    Friend Shared Function DocumentFolder(library As String, id As Integer) As String
        Return Path.Combine(LibraryFolder(library), id.ToString())
    End Function
End Class
