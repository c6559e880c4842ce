Imports System.Globalization
Imports System.Threading

''' <summary>
''' The connector's jobs on the library stand-in, started for each test with the shipped catalog
''' and a fresh store folder.
''' </summary>
Public Class ConnectorTests
    Implements IDisposable

    ''' <summary>
    ''' Runs the connector's logon, class listing, folder and release jobs against a server started
    ''' over the catalog.xml beside the test assembly. Each test instance gets its own temp work
    ''' folder, whose "store" subfolder holds the server's files per library. The constructor pins
    ''' both cultures to invariant and starts the server; Dispose drops the connector instance, puts
    ''' the cultures back and deletes the work folder. Helpers read the store directly: folders.xml
    ''' lists each folder's documents, and each stored document is a subfolder holding its pages and
    ''' a properties.xml.
    ''' </summary>
    Private ReadOnly m_strWork As String = Path.Combine(Path.GetTempPath(), "idm-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_strStore As String = Path.Combine(m_strWork, "store")
    ''' <summary>
    ''' Both cultures are captured as the instance is built, before the constructor switches them,
    ''' so Dispose can restore the test runner's settings.
    ''' </summary>
    Private ReadOnly m_oCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly m_oUICulture As CultureInfo = Thread.CurrentThread.CurrentUICulture

    Public Sub New()
        ' The connector converts index values with the current culture.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
        ' A server per test instance means each test starts from the shipped catalog and an empty
        ' store under its own work folder.
        StartServer()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Tests that call DisposeInstance(False) expect the next Connect to still see the earlier
        ' logon, so teardown passes True to keep that from reaching the next test.
        Connector.DisposeInstance(True)
        Thread.CurrentThread.CurrentCulture = m_oCulture
        Thread.CurrentThread.CurrentUICulture = m_oUICulture
        Directory.Delete(m_strWork, True)
    End Sub

    Private Sub StartServer()
        IDMServer.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalog.xml"), m_strStore)
    End Sub

    ''' <summary>
    ''' The defaults are the logon that Connect_WithRightPassword_LogsOn accepts for ISLIB1.
    ''' Asserting here makes a failed logon fail the calling test at once, not at a later call.
    ''' </summary>
    Private Function Connected(Optional user As String = "scan", Optional password As String = "scan123", Optional library As String = "ISLIB1") As IConnector
        Dim oConnector = Connector.GetInstance()
        Assert.True(oConnector.Connect(user, password, library))
        Return oConnector
    End Function

    Private Function LibraryStore(library As String) As String
        Return Path.Combine(m_strStore, library)
    End Function

    Private Function Folders(library As String) As IEnumerable(Of XElement)
        Return XElement.Load(Path.Combine(LibraryStore(library), "folders.xml")).Elements("folder")
    End Function

    Private Function StoredDocuments(library As String) As String()
        ' Returns an empty array when nothing was released yet, so the failure tests can assert
        ' Empty even when the library folder was never made.
        If Not Directory.Exists(LibraryStore(library)) Then Return New String() {}
        Return Directory.GetDirectories(LibraryStore(library))
    End Function

    ''' <summary>
    ''' An invoice of three image pages with the given index values (name, value pairs).
    ''' </summary>
    Private Function Invoice(ParamArray values As String()) As IBackendDocument
        Dim oDocument As New BackendDocument With {.Name = "invoice"}
        ' Values come in name, value pairs, so an odd count indexes past the end at values(i + 1);
        ' ("InvoiceNo", "INV-42", "Amount", "1") gives two properties.
        For i = 0 To values.Length - 1 Step 2
            oDocument.MetaData.Add(New BackendPropertyClass(values(i), Nothing) With {.Value = values(i + 1)})
        Next
        ' CreateDirectory returns the existing folder, so a second invoice in one test reuses it
        ' and overwrites the page files.
        Dim strPages = Directory.CreateDirectory(Path.Combine(m_strWork, "pages")).FullName
        For page = 1 To 3
            Dim strFile = Path.Combine(strPages, "page" & page & ".tif")
            ' The pages hold plain text, so the release test can compare the stored copies by
            ' content and order.
            File.WriteAllText(strFile, "image of page " & page)
            oDocument.DocumentParts.Add(New BackendDocumentPart With {.Name = "page" & page, .SourcePath = strFile, .IsImage = True})
        Next
        Return oDocument
    End Function

    Private Sub Release(oDocument As IBackendDocument, strClass As String)
        Dim oConnector = Connected()
        oConnector.ReleaseDocument(oDocument, oConnector.GetOrCreateFolder("INVOICES"), strClass, False)
    End Sub

#Region "Connect"
    <Fact>
    Public Sub Connect_WithRightPassword_LogsOn()
        Assert.True(Connector.GetInstance().Connect("scan", "scan123", "ISLIB1"))
    End Sub

    <Fact>
    Public Sub Connect_WithWrongPassword_ThrowsAuthenticationException()
        Assert.Throws(Of AuthenticationException)(Function() Connector.GetInstance().Connect("scan", "wrong", "ISLIB1"))
    End Sub

    <Fact>
    Public Sub Connect_ToUnknownLibrary_ReturnsFalse()
        Assert.False(Connector.GetInstance().Connect("scan", "scan123", "NOLIB"))
    End Sub

    <Fact>
    Public Sub Connect_WhileAnotherLibraryIsLoggedOn_ThrowsAuthenticationException()
        Connected()
        Connector.DisposeInstance(False)
        ' ISLIB1 is still logged on after DisposeInstance(False), so a plain logon to ISLIB2 must
        ' be refused.
        Assert.Throws(Of AuthenticationException)(Function() Connector.GetInstance().Connect("scan", "scan456", "ISLIB2"))
    End Sub

    <Theory>
    <InlineData("scan", "scan456", True)>
    <InlineData("clerk", "clerk789", False)>
    Public Sub Connect_AtReleaseTime_AcceptsOnlyTheSameUserOnAnotherLibrary(user As String, password As String, accepted As Boolean)
        Connected()
        Connector.DisposeInstance(False)
        Dim oConnector = Connector.GetInstance()
        If accepted Then
            ' With the fourth argument True, "scan" with ISLIB2's password is accepted while
            ' ISLIB1 is logged on; the "clerk" case shows that another user is refused.
            Assert.True(oConnector.Connect(user, password, "ISLIB2", True))
        Else
            Assert.Throws(Of AuthenticationException)(Function() oConnector.Connect(user, password, "ISLIB2", True))
        End If
    End Sub

    <Fact>
    Public Sub GetDomainList_ListsTheImageServicesLibraries()
        Assert.Equal(New String() {"ISLIB1", "ISLIB2"}, Connector.GetInstance().GetDomainList())
    End Sub
#End Region

#Region "Document classes"
    <Fact>
    Public Sub GetDocumentClasses_ListsTheLibrarysClassesOrThoseThatAllowInstances()
        Dim oConnector = Connected()
        ' The True filter drops Archive, the class that ReleaseDocument_OfClassWithoutInstances
        ' expects to be refused.
        Assert.Equal(New String() {"Invoice", "Archive"}, oConnector.GetDocumentClasses().Select(Function(c) c.Name))
        Assert.Equal(New String() {"Invoice"}, oConnector.GetDocumentClasses(True).Select(Function(c) c.Name))
    End Sub

    <Fact>
    Public Sub GetDocumentPropertyClass_LeavesOutReadOnlyAndFlagsRequired()
        Dim oProperties = Connected().GetDocumentPropertyClass("Invoice")
        ' The expected order is the catalog's; properties left out are the read-only ones, and
        ' only InvoiceNo is required.
        Assert.Equal(New String() {"InvoiceNo", "Amount", "InvoiceDate", "Status"}, oProperties.Select(Function(p) p.Name))
        Assert.Equal(New String() {"InvoiceNo"}, oProperties.Where(Function(p) p.IsRequired).Select(Function(p) p.Name))
    End Sub
#End Region

#Region "GetOrCreateFolder"
    <Theory>
    <InlineData("")>
    <InlineData("INV-2024")>
    <InlineData("ABCDEFGHIJKLMNOPQRS")>
    Public Sub GetOrCreateFolder_WithInvalidName_ThrowsInvalidFolderNameException(name As String)
        ' An empty name, a name with a hyphen and a 19-letter name must all be rejected.
        Assert.Throws(Of InvalidFolderNameException)(Function() Connected().GetOrCreateFolder(name))
    End Sub

    <Fact>
    Public Sub GetOrCreateFolder_FindsAnExistingFolder()
        ' The lookup ignores case and returns the folder's stored upper-case name.
        Assert.Equal("INVOICES", Connected().GetOrCreateFolder("invoices").Name)
    End Sub

    <Fact>
    Public Sub GetOrCreateFolder_CreatesANewFolderThatTheNextRunFinds()
        Assert.Equal("BATCH7", Connected().GetOrCreateFolder("batch7").Name)
        ' Disposing with True and restarting the server over the same store shows the new folder
        ' was written to folders.xml. The Single check shows the later call found it and added no
        ' duplicate.
        Connector.DisposeInstance(True)
        StartServer()
        Assert.Equal("BATCH7", Connected().GetOrCreateFolder("Batch7").Name)
        Assert.Single(Folders("ISLIB1").Where(Function(f) f.@name = "BATCH7"))
    End Sub
#End Region

#Region "ReleaseDocument"
    <Fact>
    Public Sub ReleaseDocument_StoresPagesAndConvertedValuesAndFilesIt()
        Release(Invoice("InvoiceNo", "INV-42", "Amount", "1234.5", "InvoiceDate", "2013-04-01", "Status", "Approved"), "Invoice")

        Dim strDocument = Assert.Single(StoredDocuments("ISLIB1"))
        ' Sorting by path puts page1 to page3 in order, whatever order the directory listing
        ' returns.
        Dim strPages = Directory.GetFiles(strDocument, "*.tif").OrderBy(Function(f) f).ToArray()
        Assert.Equal(New String() {"image of page 1", "image of page 2", "image of page 3"}, strPages.Select(Function(f) File.ReadAllText(f)))
        Dim oValues = XElement.Load(Path.Combine(strDocument, "properties.xml")).Elements("property").ToDictionary(Function(p) p.@name, Function(p) p.@value)
        Assert.Equal("INV-42", oValues("InvoiceNo"))
        Assert.Equal("1234.5", oValues("Amount"))
        Assert.Equal("2013-04-01", oValues("InvoiceDate"))
        ' Status "Approved" is expected back as "A", while Amount and InvoiceDate keep their
        ' invariant-culture form.
        Assert.Equal("A", oValues("Status"))
        Dim strId = Path.GetFileName(strDocument)
        ' The stored document's folder name is the id under which the INVOICES folder lists it.
        Assert.Equal({strId}, Folders("ISLIB1").Single(Function(f) f.@name = "INVOICES").Elements("document").Select(Function(d) d.@id))
    End Sub

    ''' <summary>A number is a day count (OLE Automation date); a time of day is dropped.</summary>
    <Theory>
    <InlineData("41365")>
    <InlineData("2013-04-01 10:30:00")>
    Public Sub ReleaseDocument_StoresTheDayOfANumericOrTimedDate(value As String)
        ' 41365 days after 1899-12-30 is 2013-04-01, and the 10:30 time of day must not reach the
        ' stored value.
        Release(Invoice("InvoiceNo", "INV-42", "InvoiceDate", value), "Invoice")

        Dim strDocument = Assert.Single(StoredDocuments("ISLIB1"))
        Dim oDate = XElement.Load(Path.Combine(strDocument, "properties.xml")).Elements("property").Single(Function(p) p.@name = "InvoiceDate")
        Assert.Equal("2013-04-01", oDate.@value)
    End Sub

    <Fact>
    Public Sub ReleaseDocument_WithoutRequiredValue_ThrowsMissingRequiredPropertyException()
        ' InvoiceNo, the one required property of Invoice, is empty, so the release must fail
        ' before anything is stored.
        Dim ex = Assert.Throws(Of MissingRequiredPropertyException)(Sub() Release(Invoice("InvoiceNo", "", "Amount", "1"), "Invoice"))
        ' Callers tell a release error from a connection error by its interface.
        Assert.IsAssignableFrom(Of IReleaseException)(ex)
        Assert.False(TypeOf ex Is IConnectException)
        Assert.Empty(StoredDocuments("ISLIB1"))
    End Sub

    <Fact>
    Public Sub ReleaseDocument_WithStringLongerThanItsSize_ThrowsIndexValueTooLongException()
        ' "INV-1234567" must exceed InvoiceNo's size in the catalog, while "INV-42" in the other
        ' tests fits.
        Assert.Throws(Of IndexValueTooLongException)(Sub() Release(Invoice("InvoiceNo", "INV-1234567"), "Invoice"))
        Assert.Empty(StoredDocuments("ISLIB1"))
    End Sub

    <Fact>
    Public Sub ReleaseDocument_OfClassWithoutInstances_ThrowsDocumentClassAccessDeniedException()
        Assert.Throws(Of DocumentClassAccessDeniedException)(Sub() Release(Invoice("Title", "old"), "Archive"))
        Assert.Empty(StoredDocuments("ISLIB1"))
    End Sub
#End Region
End Class
