' Exposes two COM-visible, IDispatch-based classes that a host calls, one to release documents and
' one to configure that release. The host must set DocumentData or SetupData before the other
' calls, because the setter wraps the data in an adapter that later calls use. For release,
' OpenScript clears the cached login, each ReleaseDoc builds a fresh Release, sets up logging and
' verifies login before releasing, and CloseScript disposes the adapter. For setup, ActionEvent
' and RunUI pass the adapter to a handler or a form and turn any exception into an error result,
' while CloseScript disposes the adapter and closes the logger.
Imports System.Runtime.InteropServices
Imports Galtarix.ImageServices.Export.Com.My.Resources
Imports Galtarix.ReleaseLib
Imports Galtarix.TAPCommon
Imports Galtarix.TAPCommon.TAPLib

<ComVisible(True)> _
<InterfaceType(ComInterfaceType.InterfaceIsIDispatch)> _
Public Interface IKfxReleaseScript
    Property DocumentData() As IReleaseData

    Function OpenScript() As KfxReturnValue
    Function CloseScript() As KfxReturnValue
    Function ReleaseDoc() As KfxReturnValue

End Interface

<ComVisible(True)> _
<InterfaceType(ComInterfaceType.InterfaceIsIDispatch)> _
Public Interface IKfxReleaseSetupScript
    Property SetupData() As IReleaseSetupData
    Function OpenScript() As KfxReturnValue
    Function CloseScript() As KfxReturnValue
    Function ActionEvent(ByRef ActionID As KfxActionValue, ByRef strData1 As String, ByRef strData2 As String) As KfxReturnValue
    Function RunUI() As KfxReturnValue
End Interface


<Guid("0ca5c88f-bebb-4a6e-9e75-e387def6b98c")> _
<ClassInterface(ClassInterfaceType.None)> _
<ComVisible(True)> _
<ProgId("Galtarix.ImageServices.Export.8")> _
Public Class KfxReleaseScript
    Implements IKfxReleaseScript

    ' Variables
    Private m_bAlreadyAttemptedLogin As Boolean
    Private m_oRelease As Galtarix.ImageServices.Export.Release
    Private m_oReleaseDataAdapter As Galtarix.TAPCommon.TAPLib.ReleaseDataAdapter
    Private oCacheLogin As CacheLogin

    Public Property DocumentData() As Galtarix.ReleaseLib.IReleaseData Implements IKfxReleaseScript.DocumentData
        Get
            ' Reading this before DocumentData has been set throws a NullReferenceException,
            ' because the adapter is still Nothing.
            Return m_oReleaseDataAdapter.IReleaseData
        End Get
        Set(ByVal Value As Galtarix.ReleaseLib.IReleaseData)
            If (m_oReleaseDataAdapter Is Nothing) Then
                m_oReleaseDataAdapter = New ReleaseDataAdapter(Value)
            Else
                ' On a later set, the existing adapter is disposed and then given the new data
                ' rather than replaced, so one adapter object serves the whole life of the script.
                m_oReleaseDataAdapter.Dispose()
                m_oReleaseDataAdapter.IReleaseData = Value
            End If
        End Set
    End Property

    Public Function OpenScript() As Galtarix.ReleaseLib.KfxReturnValue Implements IKfxReleaseScript.OpenScript
        ' Each session starts with no cached login, so the first ReleaseDoc passes Nothing to
        ' VerifyLogin.
        oCacheLogin = Nothing
        m_bAlreadyAttemptedLogin = False
        Return KfxReturnValue.KFX_REL_SUCCESS
    End Function

    Public Function CloseScript() As Galtarix.ReleaseLib.KfxReturnValue Implements IKfxReleaseScript.CloseScript
        ' Logging is pointed at the adapter before it is disposed. If DocumentData was never set,
        ' the adapter passed here is Nothing.
        TAPLib.Logger.InitReleaseData(m_oReleaseDataAdapter, My.Resources.ConnectorName)

        If (Not m_oReleaseDataAdapter Is Nothing) Then
            m_oReleaseDataAdapter.Dispose()
        End If
        Return KfxReturnValue.KFX_REL_SUCCESS
    End Function

    Public Function ReleaseDoc() As Galtarix.ReleaseLib.KfxReturnValue Implements IKfxReleaseScript.ReleaseDoc
        ' A new Release is built for every document, so nothing from an earlier document carries
        ' over except the cached login field passed to VerifyLogin.
        m_oRelease = New Release(m_oReleaseDataAdapter)
        TAPLib.Logger.InitReleaseData(m_oReleaseDataAdapter, My.Resources.ConnectorName)
        ' A failed login ends the call with KFX_REL_ERROR before any release work is attempted.
        If (Not m_oRelease.VerifyLogin(oCacheLogin)) Then
            Return KfxReturnValue.KFX_REL_ERROR
        End If

        Return m_oRelease.ReleaseDoc(m_oReleaseDataAdapter)
    End Function

End Class

<ClassInterface(ClassInterfaceType.None)> _
<Guid("b04c9cb2-549e-4a37-b094-36e1dd137d2a")> _
<ComVisible(True)> _
<ProgId("Galtarix.ImageServices.Export.Setup.8")> _
Public Class KfxReleaseSetupScript
    Implements IKfxReleaseSetupScript

    Private m_oSetupDataAdapter As TAPLib.ReleaseSetupDataAdapter
    ''' <summary>
    ''' The handler is created with the object, so it exists before SetupData is set. ActionEvent
    ''' may therefore pass it a Nothing adapter.
    ''' </summary>
    Private m_oActionEventHandler As New ActionEventHandler()

    Public Property SetupData() As Galtarix.ReleaseLib.IReleaseSetupData Implements IKfxReleaseSetupScript.SetupData
        Get
            Return m_oSetupDataAdapter.IReleaseSetupData
        End Get
        Set(ByVal Value As Galtarix.ReleaseLib.IReleaseSetupData)
            If (m_oSetupDataAdapter Is Nothing) Then
                m_oSetupDataAdapter = New ReleaseSetupDataAdapter(Value)
            Else
                m_oSetupDataAdapter.Dispose()
                m_oSetupDataAdapter.IReleaseSetupData = Value
            End If
        End Set
    End Property

    Public Function OpenScript() As Galtarix.ReleaseLib.KfxReturnValue Implements IKfxReleaseSetupScript.OpenScript
        Return KfxReturnValue.KFX_REL_SUCCESS
    End Function

    Public Function CloseScript() As Galtarix.ReleaseLib.KfxReturnValue Implements IKfxReleaseSetupScript.CloseScript
        If (Not m_oSetupDataAdapter Is Nothing) Then
            m_oSetupDataAdapter.Dispose()
        End If

        ' The logger is closed only here. The release script's CloseScript re-initialises the
        ' logger but never closes it.
        TAPLib.Logger.Close()

        Return KfxReturnValue.KFX_REL_SUCCESS
    End Function

    Public Function ActionEvent(ByRef actionId As Galtarix.ReleaseLib.KfxActionValue, ByRef data1 As String, ByRef data2 As String) As Galtarix.ReleaseLib.KfxReturnValue Implements IKfxReleaseSetupScript.ActionEvent
        Try
            ' Any exception is caught. Debug.Fail reports it only in debug builds, and the call
            ' then falls through to KFX_REL_ERROR.
            Return m_oActionEventHandler.ActionEvent(m_oSetupDataAdapter, actionId, data1, data2)
        Catch eX As Exception
            Dim strException As String = Format("Exception not handled by ActionEvent {0}", eX.ToString())
            Debug.Fail(strException)
        End Try
        Return KfxReturnValue.KFX_REL_ERROR
    End Function

    Public Function RunUI() As Galtarix.ReleaseLib.KfxReturnValue Implements IKfxReleaseSetupScript.RunUI
        Try
            Dim oForm As New Setup
            ' A new Setup form is made on every call and shown with the current adapter and
            ' Nothing as its second argument. Its return value becomes the result unless it
            ' throws.
            Return oForm.ShowForm(m_oSetupDataAdapter, Nothing)
        Catch eX As Exception
            Dim strException As String = Format("Exception not handled by ShowForm {0}", eX.ToString())
            Debug.Fail(strException)
        End Try
        Return KfxReturnValue.KFX_REL_ERROR
    End Function

End Class
