' Exception for a failed conversion that derives from ReleaseException, so release-level handlers
' catch it; both constructors only forward message, offending item name, details and optional
' cause.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class ConversionException
    Inherits ReleaseException
    Implements IConversionException
#Region "Constructors"
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message, offendingItemName, details)
    End Sub

    ''' <summary>
    ''' The cause is kept as InnerException.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, offendingItemName, details, innerException)
    End Sub

#End Region

End Class
