''' <summary>
''' The backend session that the export uses: log on, list classes and fields, find or create the
''' target folder and store documents.
''' </summary>
Public Interface IConnector
    Function Connect(ByVal user As String, ByVal password As String, ByVal domain As String, Optional ByVal bReleaseTime As Boolean = False) As Boolean
    Sub Disconnect(Optional ByVal islogout As Boolean = False)
    Sub Logout(ByVal domain As String)
    Function GetDomainList() As List(Of String)
    Function GetDocumentClasses(Optional ByVal bFilterClassAllowsInstance As Boolean = False) As List(Of IBackendObjectClass)
    Function GetDocumentPropertyClass(ByVal className As String) As List(Of IBackendPropertyClass)
    Function GetOrCreateFolder(ByVal folderpath As String) As IBackendFolder
    Sub ReleaseDocument(ByRef document As IBackendDocument, ByVal folder As IBackendFolder, ByVal docClassName As String, ByVal bIsMultiDoc As Boolean)
    Property IsConnected As Boolean
End Interface
