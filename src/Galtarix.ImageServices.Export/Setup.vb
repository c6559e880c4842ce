Imports Galtarix.TAPCommon.TAPControls
Imports Galtarix.TAPCommon.TAPLib
Imports Galtarix.ImageServices.ConnectorInterface
Imports Galtarix.ReleaseLib
Imports Galtarix.ImageServices.Connector

''' <summary>
''' Shows the form to the user and updates the ReleaseSetupData.
''' </summary>

Public Class Setup
    ''' <summary>
    ''' When True, the form opens as already changed, and a cancel stores ActionEvent_Dirty as
    ''' "True" so the next open still treats the setup as changed. Only a successful save clears it.
    ''' </summary>
    Private m_bIndexDeleteDirty As Boolean

    Private m_oSetupData As Galtarix.TAPCommon.TAPLib.IReleaseSetupDataNet
    Private m_bIsNewSetup As Boolean

    Private m_oLogin As Login
    Private m_oLoginForm As LoginForm
    Private m_oConnector As Galtarix.ImageServices.ConnectorInterface.IConnector

    Private m_bBreakLinks As Boolean

    Private m_bIsDirty As Boolean

    Private m_oSetupForm As SetupForm
    Private m_oWaitForm As WaitForm
    Private m_oImageSetup As ImageSetup
    Private m_oGeneralSetup As GeneralSetup

    Private m_oBackendForm As BackendForm
    Private m_oDocumentSetup As DocumentSetup
    Private m_oStorageSetup As StorageSetup
    Private m_bIsChangedUserNameOrUrl As Boolean
    ''' <summary>
    ''' Gets and sets the value indicating that the form was modified (need to be saved).
    ''' </summary>
    ''' <value>Boolean value indicating that the form was modified.</value>
    Public Property IsDirty() As Boolean
        Get
            Return m_bIsDirty
        End Get
        Set(ByVal Value As Boolean)
            m_bIsDirty = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the value indicating that the links will be removed from ReleaseSetupData.
    ''' </summary>
    ''' <value>Boolean value indicating that the links will be removed.</value>
    Public Property BreakLinks() As Boolean
        Get
            Return m_bBreakLinks
        End Get
        Set(ByVal Value As Boolean)
            m_bBreakLinks = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets and sets the value indicating the Connector was changed to other server or user.
    ''' </summary>
    ''' <value>Boolean value indicating that the Connector credential is changed or no.</value>
    Public Property IsChangedUserNameOrUrl() As Boolean
        Get
            Return m_bIsChangedUserNameOrUrl
        End Get
        Set(ByVal Value As Boolean)
            m_bIsChangedUserNameOrUrl = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns instance of WaitForm.
    ''' </summary>
    ''' <value>Instance of WaitForm.</value>
    Public ReadOnly Property WaitForm() As WaitForm
        Get
            Return m_oWaitForm
        End Get
    End Property

    ''' <summary>
    ''' Returns instance of IReleaseSetupDataNet.
    ''' </summary>
    ''' <value>Instance of IReleaseSetupDataNet.</value>
    Public Property SetupData() As Galtarix.TAPCommon.TAPLib.IReleaseSetupDataNet
        Get
            Return m_oSetupData
        End Get
        Set(ByVal Value As Galtarix.TAPCommon.TAPLib.IReleaseSetupDataNet)
            m_oSetupData = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets the instance of DocumentSetup.
    ''' </summary>
    ''' <value>Instance of DocumentSetup.</value>
    Public ReadOnly Property DocumentSetup() As DocumentSetup
        Get
            Return m_oDocumentSetup
        End Get
    End Property

    ''' <summary>
    ''' Gets the instance of StorageSetup.
    ''' </summary>
    ''' <value>Instance of StorageSetup.</value>
    Public ReadOnly Property StorageSetup() As StorageSetup
        Get
            Return m_oStorageSetup
        End Get
    End Property
    ''' <summary>
    ''' Gets the instance of GeneralSetup.
    ''' </summary>
    ''' <value>Instance of GeneralSetup.</value>
    Public ReadOnly Property GeneralSetup() As GeneralSetup
        Get
            Return m_oGeneralSetup
        End Get
    End Property
    ''' <summary>
    ''' Shows the form to the user.
    ''' </summary>
    ''' <param name="oSetupData">Instance of IReleaseSetupDataNet.</param> 
    ''' <param name="actionEventHandler">Instance of ActionEventHandler.</param> 
    ''' <returns>Type of KfxReturnValue.</returns>
    Public Function ShowForm(ByVal oSetupData As Galtarix.TAPCommon.TAPLib.IReleaseSetupDataNet, Optional ByVal actionEventHandler As ActionEventHandler = Nothing) As KfxReturnValue

        ' With no handler the flag starts False. It can still become True below from an
        ' ActionEvent_Dirty value stored by an earlier cancelled session.
        If actionEventHandler Is Nothing Then
            m_bIndexDeleteDirty = False
        Else
            m_bIndexDeleteDirty = actionEventHandler.IndexDeleteDirty
        End If

        Try
            If (oSetupData Is Nothing) Then
                Throw New ArgumentException("Null ReleaseSetupData in Setup.ShowForm", "oSetupData")
            End If

            m_oSetupData = oSetupData

            Logger.InitReleaseSetupData(m_oSetupData, My.Resources.ReleaseScriptName)

            ' Any nonzero value counts as a new setup. Saved login details are loaded only for an
            ' existing one.
            m_bIsNewSetup = (m_oSetupData.New <> 0)

            m_oLogin = New Login(m_oSetupData)
            If m_bIsNewSetup = False Then
                m_oLogin.LoadLoginInformation()
            End If

            m_oLoginForm = New LoginForm(m_oLogin, Me, False, m_bIsNewSetup)

            Using (m_oLoginForm)
                Dim dlgResult As DialogResult = m_oLoginForm.ShowDialog()
                If dlgResult = System.Windows.Forms.DialogResult.Cancel Then
                    ShowForm = KfxReturnValue.KFX_REL_SUCCESS
                ElseIf dlgResult = System.Windows.Forms.DialogResult.Abort Then
                    ShowForm = KfxReturnValue.KFX_REL_ERROR
                End If
                ' A cancelled or aborted login ends setup here. The pending flag is written and
                ' applied first so it is not lost. The Finally block still runs after Exit
                ' Function.
                If (dlgResult = System.Windows.Forms.DialogResult.Cancel Or dlgResult = System.Windows.Forms.DialogResult.Abort) Then
                    If (m_bIndexDeleteDirty = True) Then
                        CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_ACTIONEVENT_DIRTY, Constants.TAP_TRUE)
                        m_oSetupData.Apply()
                    End If
                    Exit Function
                End If

                If dlgResult = DialogResult.OK Then
                    m_oConnector = m_oLogin.Connector
                    ShowForm = KfxReturnValue.KFX_REL_SUCCESS
                End If

                ' BreakLinks is read only after the login dialog closes. Removing the custom
                ' properties here also drops any stored ActionEvent_Dirty before it is read below.
                If Me.BreakLinks Then
                    m_oSetupData.Links.RemoveAll()
                    m_oSetupData.CustomProperties.RemoveAll()
                End If
            End Using

            m_oLoginForm = Nothing

            m_oSetupForm = New SetupForm(Me)

            m_oBackendForm = BackendForm.GetInstance(m_oSetupForm, m_oSetupData)

            ' This replaces the connector taken at OK with the login's current connector.
            ConstructSetupClasses(m_oLogin.Connector, m_oSetupData, m_oBackendForm)

            ' Restores the pending flag from a cancelled earlier session, so SaveSetupData still
            ' runs the unused field checks.
            Dim strActionEventDirty As String = CustomPropsUtil.ReadCustomProperty(m_oSetupData.CustomProperties, Constants.CP_ACTIONEVENT_DIRTY)
            If ((m_bIndexDeleteDirty = False) AndAlso (strActionEventDirty = Constants.TAP_TRUE)) Then
                m_bIndexDeleteDirty = True
            End If

            If (m_bIndexDeleteDirty = True) Then
                m_bIsDirty = True
                m_oDocumentSetup.IsChanged = True
            End If

            Using (m_oSetupForm)

                m_oWaitForm = New WaitForm
                m_oWaitForm.LoadSettings()
                InitForm()

                ' If saved data cannot be loaded, the setup dialog is never shown and -1 is
                ' returned.
                If (LoadSetupData() <> False) Then

                    m_oWaitForm.Hide()

                    Dim dlgResult As DialogResult = m_oSetupForm.ShowDialog()

                    If (dlgResult = DialogResult.Abort) Then
                        ShowForm = KfxReturnValue.KFX_REL_ERROR
                    ElseIf (dlgResult = DialogResult.Cancel) Then
                        If (m_bIndexDeleteDirty = True) Then
                            CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_ACTIONEVENT_DIRTY, Constants.TAP_TRUE)
                            m_oSetupData.Apply()
                        End If
                        ShowForm = KfxReturnValue.KFX_REL_SUCCESS
                    Else
                        ShowForm = KfxReturnValue.KFX_REL_SUCCESS
                    End If

                Else
                    ShowForm = KfxReturnValue.KFX_REL_ERROR
                End If
            End Using

            m_oSetupForm = Nothing

        Catch ex As Exception
            Logger.Log(ex.Message, Logger.Severity.Error, True, Logger.TraceLevel.Error)
            ShowForm = KfxReturnValue.KFX_REL_ERROR
        Finally

            m_oLoginForm = Nothing

            m_oSetupForm = Nothing

            BackendForm.ClearInstance()

            If Not m_oWaitForm Is Nothing Then
                m_oWaitForm.Hide()
                m_oWaitForm.Dispose()
                m_oWaitForm = Nothing
            End If

            Galtarix.ImageServices.Connector.Connector.DisposeInstance(False)

        End Try
    End Function

    ''' <summary>
    ''' Initializes form.
    ''' </summary>
    Private Sub InitForm()
        m_oSetupForm.tplDocument.RequiredAttributePrefix = "*"
    End Sub

    ''' <summary>
    ''' Constructs setup classes.
    ''' </summary>
    ''' <param name="connector">Instance of IConnector.</param> 
    ''' <param name="releaseSetupDataNet">Instance of IReleaseSetupDataNet.</param> 
    ''' <param name="backendForm">Instance of BackendForm.</param> 
    Private Sub ConstructSetupClasses(ByVal connector As Galtarix.ImageServices.ConnectorInterface.IConnector, ByVal releaseSetupDataNet As Galtarix.TAPCommon.TAPLib.IReleaseSetupDataNet, ByVal backendForm As BackendForm)

        m_oConnector = connector

        m_oDocumentSetup = New DocumentSetup(SetupData)

        m_oStorageSetup = New StorageSetup(SetupData)

        m_oImageSetup = New ImageSetup(SetupData)

        m_oGeneralSetup = New GeneralSetup(SetupData)
    End Sub

    ''' <summary>
    ''' Loads setup data.
    ''' </summary>
    ''' <returns>True for success or the False otherwise.</returns>
    Private Function LoadSetupData() As Boolean

        ' A new setup gets defaults from Init. An existing one loads its stored values.
        If (m_bIsNewSetup = True) Then

            m_oStorageSetup.Init()

            m_oDocumentSetup.Init()

            m_oImageSetup.Init()

            m_oGeneralSetup.Init()

            Return True

        Else
            Return LoadSavedData()
        End If
    End Function

    ''' <summary>
    ''' Loads saved data.
    ''' </summary>
    ''' <returns>True for success or the False otherwise.</returns>
    Private Function LoadSavedData() As Boolean

        ' Any exception from a single section fails the whole load, so the dialog is not shown
        ' half-filled. The error is logged and shown.
        Try
            m_oStorageSetup.LoadData()

            m_oDocumentSetup.LoadData()

            m_oImageSetup.LoadData()

            m_oGeneralSetup.LoadData()

            Return True

        Catch ex As Exception
            Logger.Log(ex.Message, Logger.Severity.Error, True, Logger.TraceLevel.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Saves setup data.
    ''' </summary>
    ''' <returns>True for success or the False otherwise.</returns>
    Public Function SaveSetupData() As Boolean
        ' Validation always runs first. The unused field checks run only when the form is dirty.
        ' Any failure returns before anything in the setup data is changed.
        If Not VerifySetupData() Then
            Return False
        End If

        If (IsDirty AndAlso Not m_oBackendForm.CheckForUnusedIndexFields()) Then
            Return False
        End If

        If (IsDirty AndAlso Not m_oBackendForm.CheckForUnusedBatchFields()) Then
            Return False
        End If

        ' Everything is wiped and rewritten, so each section must write all of its values. Login
        ' information is saved after the wipe for the same reason.
        m_oSetupData.CustomProperties.RemoveAll()
        m_oSetupData.Links.RemoveAll()

        m_oLogin.SaveLoginInformation()

        m_oStorageSetup.Save()

        m_oDocumentSetup.Save()

        m_oImageSetup.Save()

        m_oGeneralSetup.Save()

        ' These markers are written after the sections so the wipe above cannot remove them.
        m_oSetupData.CustomProperties.Add(Constants.CP_CURRENT_VERSION, Constants.CURRENT_VERSION)

        m_oSetupData.CustomProperties.Add(Constants.CP_USER_UPGRADED, Constants.TAP_FALSE)

        ' Clearing the pending flag here means the next open is no longer forced dirty.
        CustomPropsUtil.DeleteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_ACTIONEVENT_DIRTY)
        m_bIndexDeleteDirty = False

        ' Nothing is persisted until Apply, so a failed check above leaves the stored setup
        ' untouched.
        m_oSetupData.Apply()

        Return True
    End Function

    ''' <summary>
    ''' Verifies setup data.
    ''' </summary>
    ''' <returns>True for success or the False otherwise.</returns>
    Friend Function VerifySetupData() As Boolean
        Dim eCurrentTabIndex As Constants.TabPageIndex

        ' Sections are checked in tab order, and the first failure stops the rest. Each caught
        ' exception selects its tab and control before the message. Any other exception type
        ' reaches the caller.
        Try

            m_oStorageSetup.VerifyData()

            eCurrentTabIndex = Constants.TabPageIndex.DocumentTab

            m_oDocumentSetup.VerifyData()

            eCurrentTabIndex = Constants.TabPageIndex.ImageTab

            m_oImageSetup.VerifyData()

            m_oGeneralSetup.VerifyData()

        Catch err As FolderNameInvalidException
            SetControlFocus(m_oSetupForm.tabStorageSettings, m_oSetupForm.kvbFolderName, Nothing)
            Logger.Log(err.Details, Logger.Severity.Error, False, Logger.TraceLevel.Info)
            MessageBox.Show(My.Resources.FolderNameInvalid, My.Resources.ReleaseScriptName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch err As RequiredAttributeMissingException
            ' The offending item ID lets the link list focus the exact missing attribute.
            SetControlFocus(m_oSetupForm.documentTab, m_oSetupForm.tplDocument, err.OffendingItemID)
            Logger.Log(err.Details, Logger.Severity.Error, False, Logger.TraceLevel.Info)
            MessageBox.Show(My.Resources.RequiredColumnMissing, My.Resources.ReleaseScriptName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch err As ReleaseWorkingFolderInvalidException
            SetControlFocus(m_oSetupForm.generalTab, m_oSetupForm.txtWorkingFolder, Nothing)
            Logger.Log(err.Details)
            MessageBox.Show(err.Message, My.Resources.ReleaseScriptName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Catch err As MissingImageTypeException
            SetControlFocus(m_oSetupForm.imageTab, m_oSetupForm.cboImageSetting, Nothing)
            Logger.Log(err.Details)
            MessageBox.Show(err.Message, My.Resources.ReleaseScriptName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Sets focus on control.
    ''' </summary>
    ''' <param name="tab">Name of tab page.</param> 
    ''' <param name="ctl">Name of control.</param> 
    ''' <param name="destinationID">ID of a link destination.</param> 
    Public Sub SetControlFocus(ByVal tab As TabPage, ByVal ctl As Control, ByVal destinationID As String)

        ' With no tab given, the currently selected tab stays as it is.
        If Not tab Is Nothing Then
            m_oSetupForm.SetupTabControl.SelectedTab = tab
        End If

        ctl.Focus()

        ' Selecting all text lets the user retype an invalid value at once.
        If TypeOf (ctl) Is TextBox Then
            DirectCast(ctl, TextBox).SelectionStart = 0
            DirectCast(ctl, TextBox).SelectionLength = ctl.Text.Length
        End If

        ' In Visual Basic, Nothing compares equal to String.Empty, so callers passing Nothing skip
        ' this step. A non-empty ID requires a TAPLinks control, or DirectCast throws.
        If (destinationID <> String.Empty) Then
            Debug.Assert(TypeOf (ctl) Is Galtarix.TAPCommon.TAPControls.TAPLinks)
            DirectCast(ctl, TAPLinks).SetLinkFocus(destinationID)
        End If
    End Sub

    ''' <summary>
    ''' Returns the default release working folder.
    ''' </summary>
    ''' <returns>Default release working folder.</returns>
    Friend Function GetDefaultReleaseWorkingFolder() As String

        ' Valid only after ConstructSetupClasses has run during ShowForm.
        Debug.Assert(m_oGeneralSetup IsNot Nothing)

        Return m_oGeneralSetup.GetDefaultReleaseWorkingFolder()

    End Function
End Class
