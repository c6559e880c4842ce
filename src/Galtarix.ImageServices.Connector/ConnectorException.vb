' Base exception for the connector that keeps a message, an offending item name and detail text
' next to System.Exception's own message and inner exception; each subclass adds only its
' interface.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class ConnectorException
    Inherits System.Exception
    Implements IConnectorException

    ''' <summary>
    ''' Copy of the constructor message, read only by the Details getter.
    ''' </summary>
    Private _message As String
    Private _offendingItemName As String
    Private _details As String
    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
        MyBase.New(message)
        _message = message
        _offendingItemName = offendingItemName
        _details = details
    End Sub

    Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
        _message = message
        _offendingItemName = offendingItemName
        _details = details
    End Sub

    Public Property Details() As String Implements IConnectorException.Details
        Get
            ' Joins message, stored details and the full ToString text (type, message, inner
            ' exception and stack trace) with CRLF; for example, details "x" yields the message,
            ' then "x", then ToString.
            Return _message & vbCrLf & _details & vbCrLf & Me.ToString
        End Get
        Set(ByVal value As String)
            ' Replaces only the middle part; the message and ToString still surround the new value
            ' on the next read.
            _details = value
        End Set
    End Property

    Public Property OffendingItemName() As String Implements IConnectorException.OffendingItemName
        Get
            Return _offendingItemName
        End Get
        Set(ByVal value As String)
            _offendingItemName = value
        End Set
    End Property

    Public Overrides ReadOnly Property Message() As String Implements IConnectorException.Message
        Get
            Return MyBase.Message
        End Get
    End Property
End Class
