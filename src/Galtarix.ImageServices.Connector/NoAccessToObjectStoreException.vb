' Exception for lacking access to an object store that derives from ConnectorException directly,
' so neither ReleaseException nor ConnectException handlers catch it; constructors only forward
' arguments.
Option Explicit On
Option Strict On


Imports Galtarix.ImageServices.ConnectorInterface


Public Class NoAccessToObjectStoreException
    Inherits ConnectorException
    Implements INoAccessToObjectStoreException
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
