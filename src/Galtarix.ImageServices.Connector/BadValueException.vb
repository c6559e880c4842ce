' Exception for a rejected value that derives from ReleaseException; it adds no fields, and both
' constructors only pass message, offending item name, details and optional cause upward.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class BadValueException
    Inherits ReleaseException
    Implements IBadValueException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' Forwards the cause so it appears in InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub

#End Region

End Class
