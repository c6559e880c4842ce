Imports System.Windows.Forms
Imports Galtarix.TAPCommon.TAPLib

''' <summary>
''' Base for the setup forms. Message boxes carry the release script name as caption, and F1 opens
''' the help page that GetHelpId picks.
''' </summary>
Public Class BaseForm
    Inherits Form

    ''' <summary>
    ''' Offers Yes and No, so callers branch on the DialogResult instead of just showing a notice.
    ''' </summary>
    Public Function ShowWarning(ByVal message As String) As DialogResult
        Return MessageBox.Show(message, My.Resources.ReleaseScriptName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
    End Function

    Public Function ShowError(ByVal message As String) As DialogResult
        Return MessageBox.Show(message, My.Resources.ReleaseScriptName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Function


#Region "Help"

    ''' <summary>
    ''' Marking the event handled keeps the request from passing on to the parent control after the
    ''' page is opened.
    ''' </summary>
    Private Sub BaseForm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ShowHelp()
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' F1 opens the page here too, where the platform raises no HelpRequested for it. The key is
    ''' marked handled, so a HelpRequested that does come doesn't open the page a second time.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData <> Keys.F1 Then Return MyBase.ProcessCmdKey(msg, keyData)
        ShowHelp()
        Return True
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method opens the help file at the
    ''' release help file location.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Sub ShowHelp()
        ' The path is built as the help folder, then a fixed subfolder, then the page name, ending
        ' for example in "\c_welcome.html".
        Dim helpFile As String = GeneralUtil.GetHelpFilePath("Help\")
        'default to welcome page
        helpFile = helpFile & "QuavoZa_ImageServices\QuavoZa_ImageServices_help\" & GetHelpId()

        Help.ShowHelp(Parent, helpFile)

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''  This method gets the help identifier for this form.  This value will be 
    '''  appended to the compiled help file path to open the correct HTML help page.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Friend Overridable Function GetHelpId() As String
        ' Forms override this to open their own page. Without an override the welcome page is
        ' used.
        Return GetDefaultHelpId()
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This method gets the default help file identifier for this release script   
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Friend Function GetDefaultHelpId() As String
        ' Appended directly to the help folder path, so it must be a bare relative file name.
        Return "c_welcome.html"
    End Function

#End Region

End Class
