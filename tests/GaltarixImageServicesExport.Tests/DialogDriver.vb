Imports System.Reflection

''' <summary>
''' Plays the user of the dialogs that a script call shows: each expected dialog (a form's Name, or
''' "MessageBox" for Mono's MessageBoxForm) gets its step, in order. A timer of the dialog's own
''' message loop finds the topmost visible form and posts the step to it, so a step may open the next
''' dialog. After the time limit every open dialog is closed and Run fails, so a test never hangs.
''' </summary>
Public Class DialogDriver
    Private Const MessageBoxName As String = "MessageBox"
    Private ReadOnly m_oSteps As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private m_oLastForm As Form
    Private m_bPosted As Boolean
    Private m_oError As Exception

    ''' <summary>The texts of the message boxes answered, in order.</summary>
    Public ReadOnly Property Messages As New List(Of String)

    Public Function Expect(formName As String, userAction As Action(Of Form)) As DialogDriver
        m_oSteps.Enqueue(New KeyValuePair(Of String, Action(Of Form))(formName, userAction))
        Return Me
    End Function

    ''' <summary>Expects a message box, keeps its text and answers it.</summary>
    Public Function Answer(result As DialogResult) As DialogDriver
        Return Expect(MessageBoxName, Sub(f)
                                          Messages.Add(MessageText(f))
                                          f.DialogResult = result
                                      End Sub)
    End Function

    Public Function Run(Of T)(scriptCall As Func(Of T), Optional timeoutSeconds As Integer = 20) As T
        Dim deadline As Date = Date.Now.AddSeconds(timeoutSeconds)
        Dim result As T
        Using oTimer As New Timer With {.Interval = 50}
            AddHandler oTimer.Tick, Sub() Tick(deadline)
            oTimer.Start()
            result = scriptCall()
        End Using
        If m_oError IsNot Nothing Then Throw New Exception("Dialog step failed: " & m_oError.Message, m_oError)
        If m_oSteps.Count > 0 Then Throw New Exception("Dialog never shown: " & m_oSteps.Peek().Key)
        Return result
    End Function

    Private Sub Tick(deadline As Date)
        Dim oForm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso Not f.IsDisposed)
        If oForm Is Nothing Then Return
        If m_oError Is Nothing AndAlso Date.Now > deadline Then m_oError = New TimeoutException("Next expected: " & If(m_oSteps.Count > 0, m_oSteps.Peek().Key, "none") & ", shown: " & FormName(oForm) & If(IsMessageBox(oForm), " """ & MessageText(oForm) & """", ""))
        Dim userAction As Action(Of Form)
        If m_bPosted AndAlso m_oError Is Nothing Then
            Return
        ElseIf m_oError IsNot Nothing Then
            ' Give up: close whatever is open (No also closes a YesNoCancel box without cancelling).
            userAction = Sub(f) f.DialogResult = If(IsMessageBox(f), DialogResult.No, DialogResult.Abort)
        ElseIf m_oSteps.Count > 0 AndAlso oForm IsNot m_oLastForm AndAlso m_oSteps.Peek().Key = FormName(oForm) Then
            userAction = m_oSteps.Dequeue().Value
            m_oLastForm = oForm
        Else
            Return
        End If
        ' Posted, not run here: a step that opens a dialog would block this timer (Mono runs no tick inside a tick).
        m_bPosted = True
        oForm.BeginInvoke(New Action(Sub()
                                         m_bPosted = False
                                         Try
                                             userAction(oForm)
                                         Catch ex As Exception
                                             If m_oError Is Nothing Then m_oError = ex
                                         End Try
                                     End Sub))
    End Sub

    Private Shared Function IsMessageBox(f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    Private Shared Function FormName(f As Form) As String
        Return If(IsMessageBox(f), MessageBoxName, f.Name)
    End Function

    ''' <summary>The text of Mono's MessageBoxForm (its field msgbox_text).</summary>
    Public Shared Function MessageText(f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    Public Shared Function Find(Of TControl As Control)(f As Form, name As String) As TControl
        Return CType(f.Controls.Find(name, True).Single(), TControl)
    End Function

    Public Shared Sub Enter(f As Form, name As String, text As String)
        Find(Of Control)(f, name).Text = text
    End Sub

    ''' <summary>Picks the item showing this text from the drop-down list, as a user does.</summary>
    Public Shared Sub Pick(f As Form, name As String, text As String)
        Dim oCombo = Find(Of ComboBox)(f, name)
        oCombo.SelectedIndex = oCombo.FindStringExact(text)
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oCombo, {EventArgs.Empty})
    End Sub

    Public Shared Sub Click(f As Form, name As String)
        Find(Of Button)(f, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Presses a key in this control as the message loop hands a key press on. (SendKeys reaches no
    ''' control under Xvfb: without a window manager no window is active.)
    ''' </summary>
    Public Shared Sub Press(f As Form, name As String, key As Keys)
        Dim oControl = Find(Of Control)(f, name)
        oControl.PreProcessControlMessage(Message.Create(oControl.Handle, &H100, New IntPtr(key), IntPtr.Zero))
    End Sub

    ''' <summary>Fills the login dialog and clicks OK.</summary>
    Public Shared Sub LogIn(f As Form, library As String, user As String, password As String, Optional promptAtRelease As Boolean = False)
        Pick(f, "cboDomain", library)
        Enter(f, "txtUsername", user)
        Enter(f, "txtPassword", password)
        If Find(Of CheckBox)(f, "chkPromptForLogin").Enabled Then Find(Of CheckBox)(f, "chkPromptForLogin").Checked = promptAtRelease
        Click(f, "btnOK")
    End Sub

    ''' <summary>The source box of the document tab's row for this property.</summary>
    Public Shared Function Mapping(f As Form, propertyName As String) As ComboBox
        Return Find(Of TAPLinks)(f, "tplDocument").Rows.Single(Function(r) r.Destination.ID = propertyName).Source
    End Function
End Class
