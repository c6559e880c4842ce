' Holds only a folder name, exposed through IBackendFolder, which stays Nothing until it is set.
Imports Galtarix.ImageServices.ConnectorInterface
Public Class BackendFolder
    Implements IBackendFolder
    Dim strName As String
    Public Property Name() As String Implements ConnectorInterface.IBackendFolder.Name
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property
End Class
