Imports Galtarix.ReleaseLib
Imports Galtarix.TAPCommon.TAPLib

''' <summary>
''' Handles the host's action events. A deleted index field opens the setup form marked changed.
''' </summary>
Public Class ActionEventHandler

    Private m_bIndexDeleteDirty As Boolean

    ''' <summary>
    ''' True once the host reported a deleted index field. Setup.ShowForm reads it.
    ''' </summary>
    Public Property IndexDeleteDirty() As Boolean
        Get
            Return m_bIndexDeleteDirty
        End Get
        Set(ByVal value As Boolean)
            m_bIndexDeleteDirty = value
        End Set
    End Property

    Public Function ActionEvent(ByVal setupData As IReleaseSetupDataNet, ByVal actionId As KfxActionValue, ByVal data1 As String, ByVal data2 As String) As KfxReturnValue
        If actionId = KfxActionValue.KFX_REL_INDEXFIELD_DELETE Then
            m_bIndexDeleteDirty = True
            Dim oSetup As New Setup
            Return oSetup.ShowForm(setupData, Me)
        End If
        Return KfxReturnValue.KFX_REL_SUCCESS
    End Function

End Class
