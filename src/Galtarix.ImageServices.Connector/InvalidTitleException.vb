' Exception for an invalid title that derives from ReleaseException, so release-level handlers
' catch it; its constructors pass message, offending item name, details and optional cause upward
' unchanged.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class InvalidTitleException
    Inherits ReleaseException
    Implements IInvalidTitleException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' The cause becomes InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub
#End Region

End Class
