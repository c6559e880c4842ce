' Stand-in for the helper library's logger: appends one line per call to TAPLib.log in the system
' temp folder, "time level [severity] [script] message", and shows the message when asked to.

Namespace TAPLib

    Public NotInheritable Class Logger
        Private Sub New()
        End Sub

        Public Enum TraceLevel
            [Error] = 1
            ERR = 2
            WRN = 3
            Info = 4
        End Enum

        Public Enum Severity
            [Error] = 0
        End Enum

        Private Shared ReadOnly s_lock As New Object()
        Private Shared s_scriptName As String = ""

        ''' <summary>The log file: TAPLib.log in the system temp folder.</summary>
        Private Shared ReadOnly Property LogFile As String
            Get
                Return Path.Combine(Path.GetTempPath(), "TAPLib.log")
            End Get
        End Property

        ''' <summary>Starts logging for a release script; its lines carry scriptName.</summary>
        Public Shared Sub InitReleaseData(releaseData As IReleaseDataNet, scriptName As String)
            s_scriptName = If(scriptName, "")
        End Sub

        ''' <summary>Starts logging for a setup script; its lines carry scriptName.</summary>
        Public Shared Sub InitReleaseSetupData(setupData As IReleaseSetupDataNet, scriptName As String)
            s_scriptName = If(scriptName, "")
        End Sub

        Public Shared Sub Close()
            s_scriptName = ""
        End Sub

        Public Shared Sub Log(message As String)
            Write(message, "", False, TraceLevel.Info)
        End Sub

        Public Shared Sub Log(message As String, showMessage As Boolean, level As TraceLevel)
            Write(message, "", showMessage, level)
        End Sub

        Public Shared Sub Log(message As String, severity As Severity, showMessage As Boolean, level As TraceLevel)
            Write(message, "[" & severity.ToString() & "] ", showMessage, level)
        End Sub

        ''' <summary>Writes the line; with showMessage it also shows the message in a message box.</summary>
        Private Shared Sub Write(message As String, severity As String, showMessage As Boolean, level As TraceLevel)
            Dim line As String = String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} {1} {2}[{3}] {4}", Date.Now, level, severity, s_scriptName, message)
            SyncLock s_lock
                Try
                    File.AppendAllText(LogFile, line & Environment.NewLine)
                Catch ex As IOException
                Catch ex As UnauthorizedAccessException
                End Try
            End SyncLock
            If showMessage Then
                Dim icon As MessageBoxIcon = If(level = TraceLevel.Info, MessageBoxIcon.Information,
                                                If(level = TraceLevel.WRN, MessageBoxIcon.Warning, MessageBoxIcon.Error))
                MessageBox.Show(message, s_scriptName, MessageBoxButtons.OK, icon)
            End If
        End Sub
    End Class

End Namespace
