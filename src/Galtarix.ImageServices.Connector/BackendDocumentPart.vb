' Describes one part of a backend document: its name, the path it is read from, and a flag that
' marks it as an image.
Imports Galtarix.ImageServices.ConnectorInterface

Public Class BackendDocumentPart
    Implements IBackendDocumentPart

    ''' <summary>
    ''' Name and SourcePath start as empty strings rather than Nothing, and IsImage starts as False.
    ''' </summary>
    Private _name As String = ""
    Private _sourcePath As String = ""
    Private _isImage As Boolean


    Public Property Name() As String Implements IBackendDocumentPart.Name
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    Public Property SourcePath() As String Implements IBackendDocumentPart.SourcePath
        Get
            Return _sourcePath
        End Get
        Set(value As String)
            _sourcePath = value
        End Set
    End Property

    Public Property IsImage() As Boolean Implements IBackendDocumentPart.IsImage
        Get
            Return _isImage
        End Get
        Set(value As Boolean)
            _isImage = value

        End Set
    End Property


End Class
