' Exception for denied access to a document class that derives from ReleaseException, so
' ReleaseException handlers also receive it; its constructors add nothing and only forward their
' arguments.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class DocumentClassAccessDeniedException
    Inherits ReleaseException
    Implements IDocumentClassAccessDeniedException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' Forwards the cause to InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub

#End Region

End Class
