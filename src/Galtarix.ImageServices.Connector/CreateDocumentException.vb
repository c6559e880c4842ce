Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


''' <summary>
''' Derives from ConnectorException directly, so ReleaseException and ConnectException handlers miss
''' it; it is typed as ICreateDocumentException.
''' </summary>
Public Class CreateDocumentException
    Inherits ConnectorException
    Implements ICreateDocumentException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub

#End Region

End Class
