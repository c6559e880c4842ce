' Runs a modal setup dialog whose controls are bound to the SetupData of a Setup object passed in
' by the caller. Every edit handler sets the Setup's IsDirty flag, and that flag decides whether
' Apply is enabled and whether closing asks the user to save. Saving happens in three places: the
' Apply button, the OK close, and the Yes answer to the close prompt. A failed save keeps the form
' open. Process-wide exception handlers are attached in Load and detached in FormClosed, so they
' only apply while the dialog is open.
Imports Galtarix.TAPCommon.TAPLib
Imports System.Threading
Imports System.IO


Public Class SetupForm
    Inherits BaseForm

#Region "Data Members"
    ''' <summary>
    ''' The form binds to this object's SetupData, and its IsDirty flag drives the Apply button; the
    ''' constructor replaces this instance with the caller's.
    ''' </summary>
    Private m_oSetup As Setup = New Setup
    ''' <summary>
    ''' Only btnOK_Click sets this; FormClosing then saves without prompting. It is cleared after a
    ''' failed save or an unhandled exception, so the next close goes through the dirty prompt
    ''' instead.
    ''' </summary>
    Private m_bIsOKbuttonClicked As Boolean
    ' Flag to show that we are changing items in the combo box, so we don't process
    ' every combobox changed event.
    Private m_bIsChanging As Boolean
#End Region

#Region "Constructor"

    Public Sub New(ByRef setup As Setup)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Giving the combo the form's binding context makes its bindings share currency managers,
        ' and so the current position, with the form's other bound controls.
        cboDocumentClass.BindingContext = Me.BindingContext

        ' Add any initialization after the InitializeComponent() call.
        Me.m_oSetup = setup

        ' Set the bindings for the bindingSource
        Me.bindingSource.DataSource = Me.m_oSetup.SetupData

    End Sub

#End Region

#Region "UnhandledExceptionHandlers"

    ''' <summary>
    ''' Unhandled Exception Event Handler for handling unexpected run time errors.
    ''' </summary>
    ''' <param name="sender">
    ''' Object sending this event</param>
    ''' <param name="e">
    ''' Event Args</param>
    Private Sub FormUnhandledExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        Dim ex As Exception = CType(e.ExceptionObject, Exception)
        ProcessUnhandledException(ex)
    End Sub

    Private Sub FormThreadExceptionHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        ProcessUnhandledException(e.Exception)
    End Sub

    Private Sub ProcessUnhandledException(ByVal ex As Exception)
        ' The user sees the resource warning, a blank line and only ex.Message, while the full
        ' ToString with its stack trace goes to the log.
        Dim message As String = String.Format(My.Resources.UnhandledExceptionWarning & vbCrLf & vbCrLf & "{0}", ex.Message)
        MessageBox.Show(message, My.Resources.ReleaseScriptName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        '
        ' Log dialog proc exception stack trace
        '
        Logger.Log(ex.ToString(), Logger.Severity.Error, False, Logger.TraceLevel.Error)
        ' Without this reset, a close still in progress after OK would save silently despite the
        ' error.
        m_bIsOKbuttonClicked = False
    End Sub

    ''' <summary>
    ''' Called upon examine/setup dialog closing  
    ''' </summary>
    ''' <param name="e"></param>
    Private Sub SetupForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' AppDomain and Application events are process-wide, so leaving these attached would keep
        ' routing exceptions to a closed form; they pair with the AddHandler calls in Load.
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf FormUnhandledExceptionHandler
        RemoveHandler Application.ThreadException, AddressOf FormThreadExceptionHandler
    End Sub
#End Region

    Private Sub SetupForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf FormUnhandledExceptionHandler
        AddHandler Application.ThreadException, AddressOf FormThreadExceptionHandler
        kvbFolderName.oSetupData = m_oSetup.SetupData
        ' Starts dirty when the user name or URL, or the document setup, already changed, so Apply
        ' is enabled before any edit on this form.
        m_oSetup.IsDirty = m_oSetup.IsChangedUserNameOrUrl Or m_oSetup.DocumentSetup.IsChanged
        m_oSetup.WaitForm.Hide()
        SetApplyButtonState()
    End Sub

    Private Sub btnApply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnApply.Click
        If m_oSetup.SaveSetupData() Then
            m_oSetup.IsDirty = False
            SetApplyButtonState()
        End If
    End Sub

    ''' <summary>
    ''' Both events are handled, so one selection can run SetDocumentClass twice in sequence; the
    ''' flag only blocks re-entrant events raised during the call, and Finally clears it even if the
    ''' call throws.
    ''' </summary>
    Private Sub cboDocumentClass_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboDocumentClass.DropDownClosed, cboDocumentClass.SelectionChangeCommitted
        If Not m_bIsChanging Then
            m_bIsChanging = True
            Try
                m_oSetup.DocumentSetup.SetDocumentClass()
            Finally
                m_bIsChanging = False
            End Try
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        m_bIsOKbuttonClicked = True
        ' Setting DialogResult on a modal form closes it, and the save itself happens in
        ' FormClosing.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' After OK, the form saves and stays open if that fails. Otherwise an unchanged form closes,
    ''' and a dirty one asks: Yes saves (and stays open on failure), No discards, Cancel stays open.
    ''' </summary>
    Private Sub SetupForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim result As System.Windows.Forms.DialogResult
        If m_bIsOKbuttonClicked Then
            If Not m_oSetup.SaveSetupData() Then
                m_bIsOKbuttonClicked = False
                e.Cancel = True
            End If
        Else
            If m_oSetup.IsDirty Then
                result = MessageBox.Show(My.Resources.CancelSave, My.Resources.ReleaseScriptName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
                If result = System.Windows.Forms.DialogResult.Yes Then
                    If Not m_oSetup.SaveSetupData() Then
                        e.Cancel = True
                    End If
                ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub SetApplyButtonState()
        btnApply.Enabled = m_oSetup.IsDirty
    End Sub

    Private Sub documentTAPLinks_RowTextChanged(ByVal row As Galtarix.TAPCommon.TAPControls.TAPLinksRow) Handles tplDocument.RowTextChanged
        EnableApplyButton()
    End Sub

    Private Sub imageTypeCombobox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboImageSetting.SelectedIndexChanged
        EnableApplyButton()
    End Sub

    Private Sub chkOCR_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        EnableApplyButton()
    End Sub

    ''' <summary>
    ''' Marks the form dirty on any edit, even one later reverted; typing a character and deleting
    ''' it still leaves Apply enabled.
    ''' </summary>
    Public Sub EnableApplyButton()
        m_oSetup.IsDirty = True
        SetApplyButtonState()
    End Sub

    Private Sub chkSkipFirstPage_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSkipFirstPage.CheckedChanged
        EnableApplyButton()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        ShowHelp()
    End Sub

    Protected Friend Overrides Function GetHelpId() As String
        ' The help topic follows the selected tab. On the General tab it also depends on the
        ' skip-first-page box, and any other index falls back to the base form's default.
        If SetupTabControl.SelectedIndex = Constants.TabPageIndex.StorageTab Then
            Return "c_storagesettingstab.html"
        ElseIf SetupTabControl.SelectedIndex = Constants.TabPageIndex.DocumentTab Then
            Return "c_documentsettingstab.html"
        ElseIf SetupTabControl.SelectedIndex = Constants.TabPageIndex.ImageTab Then
            Return "c_imagesettingstab.html"
        ElseIf SetupTabControl.SelectedIndex = Constants.TabPageIndex.GeneralTab Then
            Return CStr(IIf(chkSkipFirstPage.Checked, "c_skipfirstpagebehavior.html", "c_generalsettingstab.html"))
        Else
            Return GetDefaultHelpId()
        End If
    End Function

    Private Sub browseWorkingFolderButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles browseWorkingFolderButton.Click
        Using folderDialog As FolderBrowserDialog = New FolderBrowserDialog
            With folderDialog
                ' The browser starts at the typed folder only if it exists on disk, otherwise at
                ' the Setup's default working folder.
                If Directory.Exists(txtWorkingFolder.Text) Then
                    .SelectedPath = txtWorkingFolder.Text
                Else
                    .SelectedPath = m_oSetup.GetDefaultReleaseWorkingFolder()
                End If
                .Description = My.Resources.SelectReleaseWorkingFolder
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    txtWorkingFolder.Text = .SelectedPath
                    ' Setting the text already raises txtWorkingFolder_TextChanged, which marks
                    ' the form dirty as well.
                    EnableApplyButton()
                End If
            End With
        End Using
    End Sub

    Private Sub chkReleaseToFolder_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkReleaseToFolder.CheckedChanged
        Dim isChecked As Boolean = chkReleaseToFolder.Checked
        ' The checked state is passed straight to the storage setup; this handler does not itself
        ' mark the form dirty.
        m_oSetup.StorageSetup.SetReleaseToFolder(isChecked)
    End Sub

    Private Sub txtConnectorName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtConnectorName.TextChanged
        EnableApplyButton()
    End Sub

    Private Sub kvbFolderName_KCValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles kvbFolderName.KCValueChanged
        EnableApplyButton()
    End Sub

    Private Sub txtWorkingFolder_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtWorkingFolder.TextChanged
        EnableApplyButton()
    End Sub

End Class
