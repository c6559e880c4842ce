' Exception for an invalid folder name that derives from ReleaseException, so ReleaseException
' handlers receive it; neither constructor adds state, and both only forward arguments to the
' base.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class InvalidFolderNameException
    Inherits ReleaseException
    Implements IInvalidFolderNameException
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
