Imports System.Windows.Forms

Public Class WaitForm
	Inherits System.Windows.Forms.Form

    Private m_lErrorVal As Integer
    Private m_strErrorDescription As String
    Private m_strErrorSource As String
    Private isActivate As Boolean = False


    Public Sub New()
		MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Repaints so the wait text shows while loading runs; if the repaint fails, the window hides
    ''' and keeps the error's number, message and source, which LoadSettings raises.
    ''' </summary>
    Private Sub WaitForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Refresh()
        Catch ex As Exception
            m_lErrorVal = Err.Number
            m_strErrorDescription = ex.Message
            m_strErrorSource = ex.Source
            Hide()
        End Try

    End Sub

    Public Sub LoadSettings()
        ' Cleared on each call so an error code left from an earlier show is not raised again.
        m_lErrorVal = 0
        Text = My.Resources.ReleaseScriptName
        lblWait.Text = My.Resources.LoadingReleaseSetupPleaseWait
        Cursor = Cursors.WaitCursor
        MyBase.OnLoad(New EventArgs)
        Show()
        ' The wait cursor is set only while the window is being shown.
        Cursor = Cursors.Default

        If m_lErrorVal <> 0 Then
            Err.Raise(m_lErrorVal, m_strErrorSource, m_strErrorDescription)
        End If

    End Sub
End Class
