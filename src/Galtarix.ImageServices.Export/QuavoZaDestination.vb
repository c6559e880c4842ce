' Link destination for one backend attribute, adding the attribute's data type and a symbolic name
' to the base Destination. QuavoZaColumnName returns ID, which DocumentSetup sets to the attribute
' name.
Imports Galtarix.TAPCommon.TAPControls
Imports Galtarix.ImageServices.ConnectorInterface

Public Class QuavoZaDestination
    Inherits Destination

    Public ReadOnly Property QuavoZaColumnName() As String
        Get
            Return ID
        End Get
    End Property
    ''' <summary>
    ''' Filled from the attribute's TypeID when rows are built.
    ''' </summary>
    Public Property Type() As IBackendObjectClass.DataType
        Get
            Return m_oBackendFieldType
        End Get
        Set(ByVal value As IBackendObjectClass.DataType)
            m_oBackendFieldType = value
        End Set
    End Property
    Public Property SymbolicName() As String
        Get
            Return m_strSymbolicName
        End Get
        Set(ByVal value As String)
            m_strSymbolicName = value
        End Set
    End Property
    Private m_oBackendFieldType As IBackendObjectClass.DataType
    Private m_strSymbolicName As String
End Class
