''' <summary>
''' A document to store: its index values (MetaData) and its files (DocumentParts).
''' </summary>
Public Interface IBackendDocument
    Property Id As String
    Property Name As String
    ReadOnly Property MetaData As List(Of IBackendPropertyClass)
    ReadOnly Property DocumentParts As List(Of IBackendDocumentPart)
End Interface

''' <summary>
''' One file of a document.
''' </summary>
Public Interface IBackendDocumentPart
    Property Name As String
    Property SourcePath As String
    Property IsImage As Boolean
End Interface

''' <summary>
''' A folder of the library, known by name.
''' </summary>
Public Interface IBackendFolder
    Property Name As String
End Interface
