' Exception for denied access that derives from ReleaseException, so a handler catching
' ReleaseException or ConnectorException also catches it; both constructors only forward their
' arguments to the base.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class AccessDeniedException
    Inherits ReleaseException
    Implements IAccessDeniedException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' Keeps the causing exception as InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub

#End Region

End Class
