Imports System.IO
Imports System.Windows.Forms
Imports System.Diagnostics
Imports Galtarix.TAPCommon.TAPLib
Imports Galtarix.ImageServices.Export.My.Resources

''' <summary>
''' General tab. It holds the working folder and the skip-first-page option.
''' </summary>
Public Class GeneralSetup
    Inherits TabSetup

    Public Sub New(ByVal setupData As IReleaseSetupDataNet)
        MyBase.New(setupData)
    End Sub

    Public Overrides Sub Init()

        'set default values

        Debug.Assert(m_oBackend.WorkingFolder IsNot Nothing)

        ' Replaced by the stored folder when LoadData finds one.
        m_oBackend.WorkingFolder = GetDefaultReleaseWorkingFolder()

    End Sub

    Friend Function GetDefaultReleaseWorkingFolder() As String

        Dim appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

        ' Falls back to the temp folder when no application data path exists. Otherwise the folder
        ' is the company-named folder under common application data.
        If appDataPath <> "" Then
            Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & Resources.COMPANY_NAME
        Else
            Debug.Fail("No application data path")
            Return Path.GetTempPath
        End If
    End Function

    Public Overrides Sub Save()

        m_oSetupData.ImageFilePath = m_oBackend.WorkingFolder       'Save the working folder
        ' CInt(True) is -1 in VB, so the stored value is -1 or 0. LoadData treats any nonzero
        ' value as true.
        m_oSetupData.SkipFirstPage = CInt(m_oBackend.IsSkipFirstPage) 'save the skip first page

    End Sub

    Public Overrides Sub LoadData()
        'see if the working folder is set, if not use the default
        If Not String.IsNullOrEmpty(m_oSetupData.ImageFilePath) Then
            m_oBackend.WorkingFolder = m_oSetupData.ImageFilePath
        Else
            m_oBackend.WorkingFolder = GetDefaultReleaseWorkingFolder()
        End If
        'skip first page is stored as a number, convert it to a boolean
        m_oBackend.IsSkipFirstPage = m_oSetupData.SkipFirstPage <> 0

        'check if user wants to use alter crendentials
        Dim strUseAlterCredentials As String = CustomPropsUtil.ReadCustomProperty(m_oSetupData.CustomProperties, Constants.CP_USE_ALTER_CREDENTIALS_DURING_EXPORT)

    End Sub


    Public Overrides Sub VerifyData()
        Dim strMessage As String
        If m_oBackend.WorkingFolder.Length = 0 Then
            Throw New ReleaseWorkingFolderInvalidException(My.Resources.ReleaseWorkingRequired)
        End If    'can't save the release working folder if it doesn't exist
        ' A lone slash or backslash is rejected as a working folder.
        If m_oBackend.WorkingFolder = "\" Or m_oBackend.WorkingFolder = "/" Then
            strMessage = String.Format(My.Resources.InvalidPath, m_oBackend.WorkingFolder)
            Throw New ReleaseWorkingFolderInvalidException(strMessage)
        End If
        ' A missing folder is created only if the user answers Yes. No fails verification.
        If Not Directory.Exists(m_oBackend.WorkingFolder) Then
            If MessageBox.Show(String.Format(My.Resources.WantToCreateDirectory, m_oBackend.WorkingFolder), My.Resources.ReleaseScriptName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                'create the working folder, and make sure it is the directory case
                'TFS 51261
                Try
                    Directory.CreateDirectory(m_oBackend.WorkingFolder)
                    ' The full path replaces the entry, so a relative input is stored as an
                    ' absolute path resolved against the current directory.
                    m_oBackend.WorkingFolder = Path.GetFullPath(m_oBackend.WorkingFolder)
                Catch ex As Exception
                    strMessage = String.Format(My.Resources.InvalidPath, m_oBackend.WorkingFolder)
                    Throw New ReleaseWorkingFolderInvalidException(strMessage)
                End Try
            Else
                strMessage = String.Format(My.Resources.InvalidExportWorkingFolder)
                Throw New ReleaseWorkingFolderInvalidException(strMessage)
            End If
        End If

    End Sub

End Class
