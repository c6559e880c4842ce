Imports Galtarix.ReleaseLib
Imports Galtarix.ImageServices.ConnectorInterface
Imports Galtarix.TAPCommon.TAPLib
Imports Galtarix.ImageServices.Connector

''' <summary>
''' Base for setup tabs: each subclass fills the four members below, reading and writing the shared
''' backend form and the setup data.
''' </summary>
Public MustInherit Class TabSetup

#Region "Members"

    Protected m_oSetupData As IReleaseSetupDataNet
    Protected m_oConnector As IConnector
    Private m_bIsChanged As Boolean

#End Region

#Region "Properties"

    Public Property IsChanged() As Boolean
        Get
            Return m_bIsChanged
        End Get
        Set(ByVal value As Boolean)
            m_bIsChanged = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Leaves setup data, connector and backend as Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal setupData As IReleaseSetupDataNet)
        ' Every tab gets the same connector from GetInstance rather than opening its own.
        m_oConnector = Connector.Connector.GetInstance

        ' The connector must already be connected; only debug builds check this.
        Debug.Assert(m_oConnector.IsConnected, "m_oConnector is not connected")

        m_oSetupData = setupData
        ' Shared backend form; StorageSetup keeps folder settings on it between LoadData,
        ' VerifyData and Save.
        m_oBackend = BackendForm.GetInstance

    End Sub

#Region "Overrides"

    Protected m_oBackend As BackendForm
    Public MustOverride Sub Init()
    Public MustOverride Sub LoadData()
    ''' <summary>
    ''' Bad input is reported by throwing, as StorageSetup does with FolderNameInvalidException.
    ''' </summary>
    Public MustOverride Sub VerifyData()
    Public MustOverride Sub Save()

#End Region

End Class
