' Exception for connect-time failures that sits beside ReleaseException under ConnectorException,
' so connect and release errors can be caught apart; constructors only forward their arguments.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class ConnectException
    Inherits ConnectorException
    Implements IConnectException

Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String)
	MyBase.New(message, offendingItemName, details)
End Sub

Public Sub New(ByVal message As String, ByVal offendingItemName As String, ByVal details As String, ByVal innerException As Exception)
	MyBase.New(message, offendingItemName, details, innerException)
End Sub
End Class
