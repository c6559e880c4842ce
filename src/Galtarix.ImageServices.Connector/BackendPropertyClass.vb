' Describes one property by its name, data type, required flag and string value; the same
' interface type fills BackendObjectClass.PropertyClasses and BackendDocument.MetaData.
Imports Galtarix.ImageServices.ConnectorInterface

Public Class BackendPropertyClass
    Implements IBackendPropertyClass

    Private m_strName As String
    Private m_strValue As String
    Private m_oDataType As IBackendObjectClass.DataType
    Private m_bIsRequired As Boolean

    ''' <summary>
    ''' Value is not set here and stays Nothing until assigned, and bRequired defaults to False, so
    ''' a property is optional unless stated.
    ''' </summary>
    Public Sub New(strName As String, oDataType As IBackendObjectClass.DataType, Optional bRequired As Boolean = False)
        m_strName = strName
        m_oDataType = oDataType
        m_bIsRequired = bRequired
    End Sub

    Public Property Name As String Implements IBackendPropertyClass.Name
        Get
            Return m_strName
        End Get
        Set(value As String)
            m_strName = value
        End Set
    End Property

    ''' <summary>
    ''' Only the constructor sets the data type, since TypeID has no setter, while Name, Value and
    ''' IsRequired can change later.
    ''' </summary>
    Public ReadOnly Property TypeID As IBackendObjectClass.DataType Implements IBackendPropertyClass.TypeID
        Get
            Return m_oDataType
        End Get
    End Property

    ''' <summary>
    ''' Value holds data of any DataType as a string, and nothing here converts it or checks it
    ''' against TypeID.
    ''' </summary>
    Public Property Value As String Implements IBackendPropertyClass.Value
        Get
            Return m_strValue
        End Get
        Set(value As String)
            m_strValue = value
        End Set
    End Property

    Public Property IsRequired As Boolean Implements IBackendPropertyClass.IsRequired
        Get
            Return m_bIsRequired
        End Get
        Set(value As Boolean)
            m_bIsRequired = value
        End Set
    End Property
End Class
