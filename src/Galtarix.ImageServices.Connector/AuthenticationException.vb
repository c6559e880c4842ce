' Exception for failed authentication that derives from ConnectException, so connect-level
' handlers catch it too; neither constructor adds state, and both hand every argument to the base
' unchanged.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class AuthenticationException
    Inherits ConnectException
    Implements IAuthenticationException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' The cause is passed on as InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub
#End Region

End Class
