Imports Galtarix.TAPCommon.TAPLib

''' <summary>
''' Image tab. It holds the image format that documents are released as.
''' </summary>
Public Class ImageSetup
    Inherits TabSetup

    Public Sub New(ByVal setupData As IReleaseSetupDataNet)
        MyBase.New(setupData)
    End Sub

    Public Overrides Sub Init()
        m_oBackend.InitImageTypeCombobox()
    End Sub

    Public Overrides Sub LoadData()
        Init()
        ' An unknown or missing type selects the first entry.
        m_oBackend.SetImageType(CustomPropsUtil.ReadCustomProperty(m_oSetupData.CustomProperties, Constants.CP_IMAGE_TYPE))
    End Sub

    Public Overrides Sub VerifyData()
        If m_oBackend.ImageType Is Nothing Then
            Throw New MissingImageTypeException(My.Resources.MissingImageType)
        End If
    End Sub

    Public Overrides Sub Save()
        ' Stored as the member name, which Release.CopyDocument parses back with Enum.Parse.
        CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_IMAGE_TYPE, m_oBackend.ImageType.ACValue.ToString())
    End Sub

End Class
