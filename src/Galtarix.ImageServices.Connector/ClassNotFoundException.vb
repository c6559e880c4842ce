' Exception for a class that cannot be found that derives from ReleaseException, so
' ReleaseException handlers receive it; its constructors only forward their arguments to the base
' class.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class ClassNotFoundException
    Inherits ReleaseException
    Implements IClassNotFoundException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' The inner exception becomes InnerException on the base.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub
#End Region

End Class
