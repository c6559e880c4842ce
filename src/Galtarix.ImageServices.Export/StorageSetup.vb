' Backs the storage tab of the release setup through the shared backend. LoadData fills the
' backend from the setup data's custom properties and its folder link. VerifyData rejects folder
' export that has a blank name, and Save writes the flag and the folder link back.
' SetReleaseToFolder handles the checkbox and asks before turning folder export off.
Imports Galtarix.ReleaseLib
Imports Galtarix.ImageServices.ConnectorInterface
Imports Galtarix.TAPCommon.TAPLib
Imports Galtarix.ImageServices.Connector

Public Class StorageSetup
    Inherits TabSetup

    Private m_bIsChanging As Boolean

    Public Sub New(ByVal releaseSetupDataNet As IReleaseSetupDataNet)
        MyBase.New(releaseSetupDataNet)

    End Sub


    Public Overloads Overrides Sub Init()
    End Sub


    Public Overloads Overrides Sub LoadData()

        m_oBackend.Domain = CustomPropsUtil.ReadCustomProperty(m_oSetupData.CustomProperties, Constants.CP_DOMAIN)
        m_oBackend.IsReleaseToFolder = CustomPropsUtil.ReadCustomProperty(m_oSetupData.CustomProperties, Constants.CP_RELEASE_TO_FOLDER) = Constants.TAP_TRUE

        ' Only the first link whose destination is the folder key counts. If there is none, or its
        ' source is empty, the backend keeps its current folder name.
        Dim link As ILink = m_oSetupData.Links.Where(Function(l) l.Destination = Constants.CP_FOLDER).Select(Function(l) l).FirstOrDefault()

        If link IsNot Nothing AndAlso Not String.IsNullOrEmpty(link.Source) Then
            m_oBackend.FolderName = link.Source
        End If

    End Sub

    Public Overloads Overrides Sub VerifyData()
        ' Check for correctly entered folder name, if selected in setupdlg
        If m_oBackend.IsReleaseToFolder AndAlso String.IsNullOrEmpty(m_oBackend.FolderName.Trim) Then
            ' Names made only of whitespace count as empty, so "  " fails here while folder export
            ' is on.
            Throw New FolderNameInvalidException(My.Resources.FolderNameInvalid)
        End If
    End Sub

    Public Overloads Overrides Sub Save()
        m_oBackend.FolderName = m_oBackend.FolderName.Trim
        Dim releaseToFolder As String = CStr(IIf(m_oBackend.IsReleaseToFolder, Constants.TAP_TRUE, Constants.TAP_FALSE))
        CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_RELEASE_TO_FOLDER, releaseToFolder)
        m_oSetupData.Links.Add(m_oBackend.FolderName, KfxLinkSourceType.KFX_REL_INDEXFIELD, Constants.CP_FOLDER)

    End Sub

    Public Sub SetReleaseToFolder(ByRef checked As Boolean)

        ' A call made while another is still running returns at once and leaves the backend
        ' unchanged.
        If (m_bIsChanging) Then
            Return
        End If
        m_bIsChanging = True

        If (Not checked) Then
            ' Unchecking goes ahead without a question when no folder name is set; otherwise the
            ' user must confirm it.
            If (String.IsNullOrEmpty(m_oBackend.FolderName) OrElse
                m_oBackend.ShowQuestion(My.Resources.UncheckExportToFolder)) Then
                m_oBackend.IsReleaseToFolder = False
                m_oBackend.EnableApplyButton()
            Else
                ' Declining the question leaves folder export on and does not enable Apply.
                m_oBackend.IsReleaseToFolder = True
            End If
        Else
            m_oBackend.IsReleaseToFolder = True
            m_oBackend.EnableApplyButton()
        End If

        m_bIsChanging = False
    End Sub

End Class
