' Exception for a folder that cannot be found that derives from ConnectorException directly, so
' ReleaseException and ConnectException handlers do not catch it; its constructors only forward
' arguments.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class FolderNotFoundException
    Inherits ConnectorException
    Implements IFolderNotFoundException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' Passes the cause on as InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub

#End Region

End Class
