' Dialog that collects user name, password and domain for the export connector and applies them
' through a Login object. The constructor pre-fills the fields from Login and from the connector's
' domain list; at release time it also fills in the saved password and locks the prompt checkbox.
' On OK for an existing release script at setup time, a change of domain or user first asks for
' confirmation and records the outcome on Setup. The form then logs out, connects with the new
' values and saves them unless it is release time. The OK button stays disabled while any of the
' three fields is empty.
Imports System
Imports System.Windows.Forms

Public Class LoginForm
    Inherits BaseForm
    Private m_bNewReleaseScript As Boolean
    Private m_bIsReleaseTime As Boolean
    Private m_oLogin As Login
    ''' <summary>
    ''' May stay Nothing; btnOK_Click touches it only when neither the new-script flag nor the
    ''' release-time flag is set.
    ''' </summary>
    Private m_oSetup As Setup

    Public Sub New(ByRef login As Login, ByRef setup As Setup, _
        ByVal isReleaseTime As Boolean, Optional ByVal isNewReleaseScript As Boolean = False)
        MyBase.New()
        If login Is Nothing Then
            Throw New ArgumentNullException("login")
        End If
        m_bNewReleaseScript = isNewReleaseScript
        m_bIsReleaseTime = isReleaseTime
        m_oLogin = login
        If Not setup Is Nothing Then
            m_oSetup = setup
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        txtUsername.Text = m_oLogin.Username
        chkPromptForLogin.Checked = m_oLogin.LoginPromptAtRelease

        For Each domainRow As String In m_oLogin.GetDomainList()
            cboDomain.Items.Add(domainRow)
        Next
        ' Selects the first domain as a default, which requires a non-empty domain list; a saved
        ' domain then replaces it as the combo text.
        cboDomain.SelectedIndex = 0
        If Not String.IsNullOrEmpty(m_oLogin.Domain) Then
            cboDomain.Text = m_oLogin.Domain
        End If
        If m_bIsReleaseTime = True Then
            txtPassword.Text = m_oLogin.Password
            chkPromptForLogin.Enabled = False
        End If
    End Sub

    Private Sub SetFocusToTextbox(ByRef txtBox As TextBox)
        txtBox.Focus()
        txtBox.SelectAll()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' Confirmation prompts apply only when editing an existing script's settings at setup
            ' time; new scripts and release-time logins go straight to connecting.
            If Not (m_bNewReleaseScript) And Not (m_bIsReleaseTime) Then
                If (DifferentDomain()) Then
                    Dim domainResult As DialogResult = _
                          MessageBox.Show(My.Resources.ChangeLibrary, _
                          My.Resources.ReleaseScriptName, _
                          MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Information)

                    If domainResult = DialogResult.No Then
                        cboDomain.Focus()
                        ' Declining the domain change keeps the dialog open and clears BreakLinks;
                        ' accepting sets both BreakLinks and IsChangedUserNameOrUrl.
                        m_oSetup.BreakLinks = False
                        Exit Sub
                    Else
                        m_oSetup.BreakLinks = True
                        m_oSetup.IsChangedUserNameOrUrl = True
                    End If
                End If
                If (DifferentUser()) Then
                    Dim userResult As DialogResult = _
                         MessageBox.Show(My.Resources.LoggingDiffUser, _
                         My.Resources.ReleaseScriptName, _
                         MessageBoxButtons.YesNo, _
                         MessageBoxIcon.Information)

                    If userResult = DialogResult.No Then
                        SetFocusToTextbox(txtUsername)
                        ' As with the library prompt, declining leaves the dialog open with focus
                        ' on the user name.
                        Me.DialogResult = DialogResult.None
                        Exit Sub
                    Else
                        m_oSetup.IsChangedUserNameOrUrl = True
                    End If
                End If
            End If
            ' Logs out of the domain currently shown in the combo before SetLoginInformation
            ' reconnects with the entered values. A connection failure lands in the catch block,
            ' where it is only logged, and this method then does not set DialogResult to OK.
            m_oLogin.Connector.Logout(cboDomain.Text)
            ' Only the user name is trimmed; the password is passed exactly as typed.
            m_oLogin.SetLoginInformation(txtUsername.Text.Trim(), txtPassword.Text, cboDomain.Text)
            m_oLogin.LoginPromptAtRelease = chkPromptForLogin.Checked
            ' At release time the entered values are used for this session only and are not
            ' written back to setup data.
            If m_bIsReleaseTime = False Then
                m_oLogin.SaveLoginInformation()
            End If
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Galtarix.TAPCommon.TAPLib.Logger.Log(ex.Message, Galtarix.TAPCommon.TAPLib.Logger.Severity.Error, True, Galtarix.TAPCommon.TAPLib.Logger.TraceLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Compares trimmed, lower-cased text with the saved user name, so a saved 'Admin' and an
    ''' entered ' admin ' count as the same user. With no saved user, nothing differs.
    ''' </summary>
    Public Function DifferentUser() As Boolean
        If String.IsNullOrEmpty(m_oLogin.Username) Then
            Return (False)
        End If
        If (txtUsername.Text.Trim().ToLower().Equals(m_oLogin.Username.ToLower()) = False) Then
            Return True
        End If
        Return (False)
    End Function

    Public Function DifferentDomain() As Boolean
        ' Checks the new-script flag itself as well, so a direct call for a new script also
        ' reports no change.
        If m_bNewReleaseScript OrElse String.IsNullOrEmpty(m_oLogin.Domain) Then
            Return (False)
        End If
        ' This is an exact, case-sensitive match. With no saved library nothing differs.
        If Not (cboDomain.Text.Equals(m_oLogin.Domain)) Then
            Return (True)
        End If
        Return (False)
    End Function

    Private Sub LoginForm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Len(Trim(...)) treats a whitespace-only user name as blank, while SetStateOKButton
        ' counts it as filled in.
        If (Len(Trim(txtUsername.Text)) = 0) Then
            txtUsername.Focus()
        Else
            txtPassword.Focus()
        End If
        SetStateOKButton()
    End Sub


    ''' <summary>
    ''' Enables OK only when the user name, password and domain text are all non-empty; whitespace
    ''' counts as text here.
    ''' </summary>
    Private Sub SetStateOKButton()
        If String.IsNullOrEmpty(txtUsername.Text) Or _
           String.IsNullOrEmpty(txtPassword.Text) Or _
           String.IsNullOrEmpty(cboDomain.Text) Then
            btnOK.Enabled = False
        Else
            btnOK.Enabled = True
        End If

    End Sub

    Private Sub txtUsername_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsername.TextChanged
        SetStateOKButton()
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        SetStateOKButton()
    End Sub

    Private Sub cboDomain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDomain.SelectedIndexChanged
        SetStateOKButton()
    End Sub


    ''' <summary>
    ''' Returns the help topic identifier for this dialog.
    ''' </summary>
    Protected Friend Overrides Function GetHelpId() As String
        Return "t_logginginquavozaimageservicesconnector.html"
    End Function
End Class
