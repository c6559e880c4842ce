Imports System.Globalization
Imports System.Threading
Imports D = GaltarixImageServicesExport.Tests.DialogDriver

''' <summary>
''' The export's jobs through the two scripts as the capture host calls them, on the stand-ins: the
''' library stand-in with the shipped catalog and a fresh store, and a fresh setup file of a batch
''' class with the index fields InvoiceNo, Amount, InvoiceDate, Status and the batch field BatchNo.
''' The dialogs are filled and closed through their controls by a DialogDriver.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' Each test uses these names in this order. SaveSetup gives each name its position as its
    ''' Order, Document writes a value for each, and the release test reads the stored values back
    ''' in this order.
    ''' </summary>
    Private Shared ReadOnly Fields As String() = {"InvoiceNo", "Amount", "InvoiceDate", "Status"}
    ''' <summary>
    ''' The class is built anew for each test, so each test gets its own folder under the temp path;
    ''' Dispose deletes it with everything beneath it.
    ''' </summary>
    Private ReadOnly m_strWork As String = Path.Combine(Path.GetTempPath(), "export-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_strStore As String = Path.Combine(m_strWork, "store")
    Private ReadOnly m_strSetupFile As String = Path.Combine(m_strWork, "batchclass.xml")
    Private ReadOnly m_strWorkingFolder As String = Path.Combine(m_strWork, "working")
    ''' <summary>
    ''' Both cultures are taken before the constructor replaces them, so Dispose can put back what
    ''' the thread had before the test.
    ''' </summary>
    Private ReadOnly m_oCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly m_oUICulture As CultureInfo = Thread.CurrentThread.CurrentUICulture

    Public Sub New()
        ' The connector converts index values with the current culture.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
        ' CreateDirectory also creates the work folder above it. The working folder has to exist,
        ' because the setup dialog asks about a working folder that does not exist (see the
        ' save-check test).
        Directory.CreateDirectory(m_strWorkingFolder)
        ' With the four fields the file reads <ReleaseSetup name="Invoices"><IndexField
        ' name="InvoiceNo" />…<IndexField name="Status" /><BatchField name="BatchNo"
        ' /></ReleaseSetup>.
        File.WriteAllText(m_strSetupFile, "<ReleaseSetup name=""Invoices"">" & String.Concat(Fields.Select(Function(n) "<IndexField name=""" & n & """ />")) &
                          "<BatchField name=""BatchNo"" /></ReleaseSetup>")
        ' The catalog is read from the test output folder, and everything the server stores goes
        ' under this test's store folder, which StoredDocuments later reads.
        IDMServer.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalog.xml"), m_strStore)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This runs before the work folder is deleted, and the thread cultures are restored after
        ' it.
        Connector.DisposeInstance(True)
        Thread.CurrentThread.CurrentCulture = m_oCulture
        Thread.CurrentThread.CurrentUICulture = m_oUICulture
        ' The recursive delete removes the store, setup file, document folders and help log
        ' together.
        Directory.Delete(m_strWork, True)
    End Sub

    ''' <summary>
    ''' Each call makes a new script over the same setup file. OpenScript must succeed before RunUI
    ''' or ActionEvent is called on it.
    ''' </summary>
    Private Function SetupScript() As KfxReleaseSetupScript
        Dim oScript As New KfxReleaseSetupScript With {.SetupData = New ReleaseSetupData(m_strSetupFile)}
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, oScript.OpenScript())
        Return oScript
    End Function

    ''' <summary>Fills every tab with valid values; every field is used, so no unused-field question comes.</summary>
    Private Sub FillSetup(f As Form)
        ' Pick also raises SelectionChangeCommitted, so the form reacts to the class as it does to
        ' a user's choice.
        D.Pick(f, "cboDocumentClass", "Invoice")
        For Each name In Fields
            ' The source "{@InvoiceNo}" refers to the index field of that name; "{$…}" below
            ' refers to a batch field.
            D.Mapping(f, name).Text = "{@" & name & "}"
        Next
        D.Find(Of CheckBox)(f, "chkReleaseToFolder").Checked = True
        ' The setup test expects this folder source to be saved as a link whose destination is
        ' "1".
        D.Find(Of KCValueBox)(f, "kvbFolderName").Source.Text = "{$BatchNo}"
        ' The setup test expects this list entry to be saved as the Image_Type value
        ' TYPE_GALTARIX_PDF.
        D.Pick(f, "cboImageSetting", "Galtarix PDF")
        ' The constructor created this folder, so the working-folder check passes.
        D.Enter(f, "txtWorkingFolder", m_strWorkingFolder)
    End Sub

    ''' <summary>
    ''' Writes what a saved setup holds (see the setup test), the login encrypted as
    ''' Login.SaveLoginInformation does; documents go to the folder named by their InvoiceNo unless a folder is given.
    ''' </summary>
    Private Sub SaveSetup(Optional password As String = "scan123", Optional className As String = "Invoice",
                          Optional imageType As String = "AC_IMAGE_SINGLE_TIF_G4", Optional allowLogin As String = "False",
                          Optional folder As String = "{@InvoiceNo}")
        Dim oData As New ReleaseSetupData(m_strSetupFile) With {.ImageFilePath = m_strWorkingFolder}
        Dim oCrypto As New AscentDataCrypto(New ReleaseSetupDataAdapter(oData))
        ' The user name and password are stored encrypted. The setup test reads them back through
        ' a new AscentDataCrypto over the reloaded data.
        oData.UserName = oCrypto.Encrypt("scan")
        oData.Password = oCrypto.Encrypt(password)
        oCrypto.SaveObjectID()
        ' With Allow_Login "False" a failed stored login is not followed by a login dialog; only
        ' the prompt test passes "True".
        For Each p In {("Domain", "ISLIB1"), ("Allow_Login", allowLogin), ("Release_To_Folder", "True"), ("DOC_DOC_CLASS", className), ("Image_Type", imageType)}
            oData.CustomProperties.Add(p.Item1, p.Item2)
        Next
        ' The folder link uses the same destination "1" that the dialog saves. The default
        ' "{@InvoiceNo}" files a document into the folder named by its invoice number, for example
        ' A1001.
        oData.Links.Add(folder, KfxLinkSourceType.KFX_REL_INDEXFIELD, "1")
        For i = 0 To Fields.Length - 1
            ' For example, Amount, at index 1, gets <Name>Amount</Name><Order>1</Order>.
            oData.Links.Add("{@" & Fields(i) & "}", KfxLinkSourceType.KFX_REL_INDEXFIELD,
                            "<DocumentDestination><TypeID>0</TypeID><Name>" & Fields(i) & "</Name><Order>" & i & "</Order></DocumentDestination>")
        Next
        ' Nothing is written to the setup file until Apply is called.
        oData.Apply()
    End Sub

    ''' <summary>A document folder: values.txt and the named files, each holding its own name.</summary>
    Private Function Document(id As Integer, invoiceNo As String, ParamArray files As String()) As String
        ' The document id names the folder under docs, for example docs/1001.
        Dim strFolder = Directory.CreateDirectory(Path.Combine(m_strWork, "docs", id.ToString())).FullName
        ' Under the invariant culture the release test expects "125.50" to be stored as "125.5",
        ' "04/01/2013" (month first) as "2013-04-01", and "Approved" as "A".
        File.WriteAllLines(Path.Combine(strFolder, "values.txt"), {"@InvoiceNo=" & invoiceNo, "@Amount=125.50", "@InvoiceDate=04/01/2013", "@Status=Approved"})
        For Each name In files
            ' Each file holds its own name, so stored files can be matched to their inputs by
            ' content alone.
            File.WriteAllText(Path.Combine(strFolder, name), name)
        Next
        Return strFolder
    End Function

    ''' <summary>Releases the documents with one release script, as the host does; the result and messages of each.</summary>
    Private Function Release(dialogs As DialogDriver, ParamArray documentFolders As String()) As List(Of (Result As KfxReturnValue, Messages As List(Of String)))
        ' One script releases every document and is closed after the last one, so a login made for
        ' the first document can serve the rest.
        Dim oScript As New KfxReleaseScript()
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, oScript.OpenScript())
        Dim results As New List(Of (KfxReturnValue, List(Of String)))
        ' The whole release runs inside Run, so any login dialog it shows is answered by the given
        ' steps. The results list is filled by the closure.
        dialogs.Run(Function()
                        For Each strFolder In documentFolders
                            ' Each document gets its own ReleaseData, so its messages are kept
                            ' apart from those of the others.
                            Dim oData As New ReleaseData(m_strSetupFile, strFolder)
                            oScript.DocumentData = oData
                            results.Add((oScript.ReleaseDoc(), oData.Messages))
                        Next
                        Return oScript.CloseScript()
                    End Function)
        Return results
    End Function

    Private Function StoredDocuments() As String()
        Dim strLibrary = Path.Combine(m_strStore, "ISLIB1")
        ' When nothing was released the library folder does not exist; the empty array lets the
        ' rejection tests assert that nothing was stored.
        If Not Directory.Exists(strLibrary) Then Return {}
        Return Directory.GetDirectories(strLibrary)
    End Function

    <Fact>
    Public Sub Setup_SavesClassMappingsFolderImageTypeAndEncryptedLogin()
        ' Logging in with promptAtRelease True is what makes Allow_Login "True" in the saved data
        ' below.
        Dim oDialogs = New D().
            Expect("LoginForm", Sub(f) D.LogIn(f, "ISLIB1", "scan", "scan123", promptAtRelease:=True)).
            Expect("SetupForm", Sub(f)
                                    FillSetup(f)
                                    D.Click(f, "btnOK")
                                End Sub)
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, oDialogs.Run(Function() SetupScript().RunUI()))

        Dim oSaved As New ReleaseSetupData(m_strSetupFile)
        ' A setup that was never saved reads 1 here (see the save-check test), so 0 shows that OK
        ' saved it.
        Assert.Equal(0, oSaved.[New])
        For Each p In {("DOC_DOC_CLASS", "Invoice"), ("Domain", "ISLIB1"), ("Release_To_Folder", "True"), ("Image_Type", "TYPE_GALTARIX_PDF"), ("Allow_Login", "True")}
            Assert.Equal(p.Item2, oSaved.CustomProperties(p.Item1)?.Value)
        Next
        Assert.Equal(m_strWorkingFolder, oSaved.ImageFilePath)
        Assert.Contains(oSaved.Links, Function(l) l.Source = "{$BatchNo}" AndAlso l.Destination = "1")
        For Each name In Fields
            Assert.Contains(oSaved.Links, Function(l) l.Source = "{@" & name & "}" AndAlso l.Destination.Contains("<Name>" & name & "</Name>"))
        Next
        Dim oCrypto As New AscentDataCrypto(New ReleaseSetupDataAdapter(oSaved))
        ' A password stored in plain text would fail here, even if the decryption below succeeded.
        Assert.NotEqual("scan123", oSaved.Password)
        Assert.Equal("scan", oCrypto.Decrypt(oSaved.UserName))
        Assert.Equal("scan123", oCrypto.Decrypt(oSaved.Password))
    End Sub

    <Fact>
    Public Sub Setup_Reopened_ShowsSavedValuesAndAsksBeforeAnotherLibraryDropsTheLinks()
        ' allowLogin "True" is why the login dialog opens with chkPromptForLogin checked.
        SaveSetup(imageType:="AC_IMAGE_TIF_G4", allowLogin:="True")
        Dim oDialogs = New D().
            Expect("LoginForm", Sub(f)
                                    Assert.Equal("scan", D.Find(Of TextBox)(f, "txtUsername").Text)
                                    Assert.Equal("ISLIB1", D.Find(Of ComboBox)(f, "cboDomain").Text)
                                    Assert.True(D.Find(Of CheckBox)(f, "chkPromptForLogin").Checked)
                                    ' Picking another library asks before dropping the links.
                                    ' Answering No brings the login dialog back, and the next step
                                    ' then tries a different user, which is also refused with No.
                                    D.LogIn(f, "ISLIB2", "scan", "scan456", promptAtRelease:=True)
                                End Sub).
            Answer(DialogResult.No).
            Expect("LoginForm", Sub(f) D.LogIn(f, "ISLIB1", "clerk", "clerk789", promptAtRelease:=True)).
            Answer(DialogResult.No).
            Expect("LoginForm", Sub(f) D.LogIn(f, "ISLIB1", "scan", "scan123", promptAtRelease:=True)).
            Expect("SetupForm", Sub(f)
                                    Assert.Equal("ISLIB1", D.Find(Of GroupBox)(f, "gbLibrary").Text)
                                    Assert.True(D.Find(Of CheckBox)(f, "chkReleaseToFolder").Checked)
                                    Assert.Equal("{@InvoiceNo}", D.Find(Of KCValueBox)(f, "kvbFolderName").Source.Text)
                                    Assert.Equal("Invoice", D.Find(Of ComboBox)(f, "cboDocumentClass").Text)
                                    Assert.Equal(Fields.Select(Function(n) "{@" & n & "}"), Fields.Select(Function(n) D.Mapping(f, n).Text))
                                    Assert.Equal(AC_IMAGE_TYPE.AC_IMAGE_TIF_G4, CType(D.Find(Of ComboBox)(f, "cboImageSetting").SelectedItem, ImageTypeDef).ACValue)
                                    Assert.Equal(m_strWorkingFolder, D.Find(Of TextBox)(f, "txtWorkingFolder").Text)
                                    ' The saved data holds no skip-first-page setting, so the box
                                    ' shows unchecked.
                                    Assert.False(D.Find(Of CheckBox)(f, "chkSkipFirstPage").Checked)
                                    ' Nothing was changed, so Cancel closes without the save
                                    ' question; only two messages are expected.
                                    D.Click(f, "btnCancel")
                                End Sub)
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, oDialogs.Run(Function() SetupScript().RunUI()))
        Assert.Equal({"You selected a different library. The current settings and links will be removed. Do you want to continue?",
                      "You are logging in as a different user. Do you want to continue?"}, oDialogs.Messages)
    End Sub

    <Fact>
    Public Sub Setup_WithoutSetupDataOrWithASavedLinkThatCannotBeLoaded_ShowsTheErrorAndFails()
        ' A script without SetupData shows one error box, which is answered OK, and RunUI returns
        ' an error.
        Dim oDialogs = New D().Answer(DialogResult.OK)
        Assert.Equal(KfxReturnValue.KFX_REL_ERROR, oDialogs.Run(Function() New KfxReleaseSetupScript().RunUI()))
        Assert.StartsWith("Null ReleaseSetupData in Setup.ShowForm", Assert.Single(oDialogs.Messages))

        SaveSetup()
        Dim oData As New ReleaseSetupData(m_strSetupFile)
        ' The extra link gives an index-field source a folder destination. Loading it shows a
        ' message starting "Invalid type", and RunUI fails after the login.
        oData.Links.Add("{@Status}", KfxLinkSourceType.KFX_REL_INDEXFIELD, "<FolderDestination />")
        oData.Apply()
        oDialogs = New D().
            Expect("LoginForm", Sub(f) D.LogIn(f, "ISLIB1", "scan", "scan123")).
            Answer(DialogResult.OK)
        Assert.Equal(KfxReturnValue.KFX_REL_ERROR, oDialogs.Run(Function() SetupScript().RunUI()))
        Assert.StartsWith("Invalid type", Assert.Single(oDialogs.Messages))
    End Sub

    <Fact>
    Public Sub Setup_FolderNameRequiredPropertyAndWorkingFolderChecksStopTheSave()
        ' This path is never created, so the working-folder check asks whether to create it.
        Dim strMissing = Path.Combine(m_strWork, "missing")
        Dim oDialogs = New D().
            Expect("LoginForm", Sub(f) D.LogIn(f, "ISLIB1", "scan", "scan123")).
            Expect("SetupForm", Sub(f)
                                    FillSetup(f)
                                    ' With "Export to folder" checked, an empty folder name stops
                                    ' Apply with the first message.
                                    D.Find(Of KCValueBox)(f, "kvbFolderName").Source.Text = ""
                                    D.Click(f, "btnApply")
                                End Sub).
            Answer(DialogResult.OK).
            Expect("SetupForm", Sub(f)
                                    D.Find(Of KCValueBox)(f, "kvbFolderName").Source.Text = "{$BatchNo}"
                                    ' Clearing the InvoiceNo mapping leaves a required property
                                    ' empty, which gives the second message.
                                    D.Mapping(f, "InvoiceNo").Text = ""
                                    D.Click(f, "btnApply")
                                End Sub).
            Answer(DialogResult.OK).
            Expect("SetupForm", Sub(f)
                                    D.Mapping(f, "InvoiceNo").Text = "{@InvoiceNo}"
                                    ' Answering No to creating the folder is followed by the
                                    ' invalid-folder message, which is answered OK.
                                    D.Enter(f, "txtWorkingFolder", strMissing)
                                    D.Click(f, "btnApply")
                                End Sub).
            Answer(DialogResult.No).
            Answer(DialogResult.OK).
            Expect("SetupForm", Sub(f) D.Click(f, "btnCancel")).
            Answer(DialogResult.No)
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, oDialogs.Run(Function() SetupScript().RunUI()))
        Assert.Equal({"Enter a folder name, or clear the Export to folder option.",
                      "A required document property has no value. Map a value to every property marked with *.",
                      "The folder """ & strMissing & """ does not exist. Do you want to create it?",
                      "The export working folder is not valid. Select an existing folder.",
                      "The export settings have changed. Do you want to save the changes?"}, oDialogs.Messages)
        Assert.Equal(1, New ReleaseSetupData(m_strSetupFile).[New])
    End Sub

    <Fact>
    Public Sub ActionEvent_IndexFieldDeletedOpensSetupMarkedChanged_OtherEventsSucceedWithoutForm()
        SaveSetup()
        Dim oScript = SetupScript()
        Dim oDialogs = New D().
            Expect("LoginForm", Sub(f) D.LogIn(f, "ISLIB1", "scan", "scan123")).
            Expect("SetupForm", Sub(f)
                                    ' Apply is already enabled as the form opens, because the
                                    ' delete event marks the settings as changed.
                                    Assert.True(D.Find(Of Button)(f, "btnApply").Enabled)
                                    D.Click(f, "btnCancel")
                                End Sub).
            Answer(DialogResult.No)
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, oDialogs.Run(Function() oScript.ActionEvent(KfxActionValue.KFX_REL_INDEXFIELD_DELETE, "Status", "")))
        ' After Cancel with No, the saved data still holds ActionEvent_Dirty as "True".
        Assert.Equal("True", New ReleaseSetupData(m_strSetupFile).CustomProperties("ActionEvent_Dirty")?.Value)

        ' The driver has no steps, so any form shown here would be closed at the time limit and
        ' Run would throw; success shows that a rename opens no form.
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, New D().Run(Function() oScript.ActionEvent(KfxActionValue.KFX_REL_INDEXFIELD_RENAME, "Status", "State")))
        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, oScript.CloseScript())
    End Sub

    ''' <summary>
    ''' Two TIFF pages make one document in either TIFF setting. With the PDF setting a PDF and a
    ''' text file become two documents. A lone text file becomes one document in either setting.
    ''' </summary>
    <Theory>
    <InlineData("AC_IMAGE_SINGLE_TIF_G4", "page1.tif,page2.tif", 1)>
    <InlineData("AC_IMAGE_TIF_G4", "page1.tif,page2.tif", 1)>
    <InlineData("TYPE_GALTARIX_PDF", "invoice.pdf,note.txt", 2)>
    <InlineData("AC_IMAGE_SINGLE_TIF_G4", "note.txt", 1)>
    <InlineData("TYPE_GALTARIX_PDF", "note.txt", 1)>
    Public Sub Release_StoresDocumentOfEachStructureWithConvertedValuesInItsFolder(imageType As String, files As String, documents As Integer)
        SaveSetup(imageType:=imageType)

        Dim result = Release(New D(), Document(1001, "A1001", files.Split(","c))).Single()

        Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, result.Result)
        Assert.Empty(result.Messages)
        Dim stored = StoredDocuments()
        Assert.Equal(documents, stored.Length)
        ' Every input file must turn up exactly once among the stored folders; each document's
        ' properties.xml is left out of the comparison.
        Assert.Equal(files.Split(","c).OrderBy(Function(n) n), stored.SelectMany(Function(d) Directory.GetFiles(d)).
            Where(Function(p) Path.GetFileName(p) <> "properties.xml").Select(Function(p) File.ReadAllText(p)).OrderBy(Function(n) n))
        For Each strDocument In stored
            ' properties.xml holds <property name="…" value="…"/> elements, keyed here by name.
            Dim values = XElement.Load(Path.Combine(strDocument, "properties.xml")).Elements("property").ToDictionary(Function(p) p.@name, Function(p) p.@value)
            Assert.Equal({"A1001", "125.5", "2013-04-01", "A"}, Fields.Select(Function(n) values(n)))
        Next
        ' The folder named by the InvoiceNo link must list every stored document, using the stored
        ' folder's name as its id.
        Dim filed = XElement.Load(Path.Combine(m_strStore, "ISLIB1", "folders.xml")).Elements("folder").Single(Function(f) f.@name = "A1001")
        Assert.Equal(stored.Select(Function(d) Path.GetFileName(d)).OrderBy(Function(n) n), filed.Elements("document").Select(Function(d) d.@id).OrderBy(Function(n) n))
    End Sub

    <Theory>
    <InlineData("wrong", "Invoice", "A1001", "The QuavoZa login failed.")>
    <InlineData("scan123", "Invoice", "", "A required document property has no value.")>
    <InlineData("scan123", "Receipt", "A1001", "The document class ""Receipt"" was not found or cannot be written to.")>
    Public Sub Release_WrongPasswordMissingRequiredValueOrUnknownClass_RejectsWithMessage(password As String, className As String, invoiceNo As String, message As String)
        ' The folder is fixed text, so an empty InvoiceNo affects only the required document
        ' property.
        SaveSetup(password, className, folder:="INVOICES")

        Dim result = Release(New D(), Document(1001, invoiceNo, "page1.tif")).Single()

        Assert.Equal(KfxReturnValue.KFX_REL_ERROR, result.Result)
        ' Exactly one message is kept for the document, and it must match the expected text in
        ' full.
        Assert.Equal({message}, result.Messages)
        ' A rejected document leaves nothing in the store.
        Assert.Empty(StoredDocuments())
    End Sub

    <Fact>
    Public Sub Release_StoredLoginFailsAndPromptAllowed_UserLogsInOnceForTheBatch()
        SaveSetup(password:="wrong", allowLogin:="True")
        ' There is only one login step for two documents. A second prompt would find no step, time
        ' out, and make Run throw.
        Dim oDialogs = New D().
            Expect("LoginForm", Sub(f)
                                    Assert.Equal("scan", D.Find(Of TextBox)(f, "txtUsername").Text)
                                    D.LogIn(f, "ISLIB1", "scan", "scan123")
                                End Sub)

        Dim results = Release(oDialogs, Document(1001, "A1001", "page1.tif"), Document(1002, "A1002", "page1.tif"))

        Assert.All(results, Sub(r) Assert.Equal(KfxReturnValue.KFX_REL_SUCCESS, r.Result))
        Assert.Empty(results.SelectMany(Function(r) r.Messages))
        Assert.Equal(2, StoredDocuments().Length)
    End Sub

    ''' <summary>The viewer named in MONO_HELP_VIEWER notes each page path that Mono hands it.</summary>
    <Fact>
    Public Sub Help_F1InLoginDialogAndHelpButtonOnATab_HandTheirPagesToTheViewer()
        Dim strPages = Path.Combine(m_strWork, "pages.txt")
        Dim strViewer = Path.Combine(m_strWork, "viewer.sh")
        ' The script appends its first argument, the page path, as a line to pages.txt.
        File.WriteAllText(strViewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & strPages & """" & vbLf)
        ' The script must be executable before it can be run as the help viewer.
        Process.Start("chmod", "+x " & strViewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", strViewer)
        Dim oDialogs = New D().
            Expect("LoginForm", Sub(f)
                                    ' Press hands F1 to the text box as the message loop would,
                                    ' since SendKeys reaches no control here.
                                    D.Press(f, "txtUsername", Keys.F1)
                                    D.LogIn(f, "ISLIB1", "scan", "scan123")
                                End Sub).
            Expect("SetupForm", Sub(f)
                                    ' The third tab is selected before Help is clicked; its
                                    ' expected page is c_imagesettingstab.html.
                                    D.Find(Of TabControl)(f, "SetupTabControl").SelectedIndex = 2
                                    D.Click(f, "btnHelp")
                                    D.Click(f, "btnCancel")
                                End Sub)
        Try
            oDialogs.Run(Function() SetupScript().RunUI())
        Finally
            ' The variable is set for the whole process, so it is cleared even when Run throws,
            ' and later tests start no viewer.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try

        ' The viewer runs as a separate process and may write after Run returns, so the test waits
        ' up to ten seconds for both lines.
        Dim deadline = Date.Now.AddSeconds(10)
        While (Not File.Exists(strPages) OrElse File.ReadAllLines(strPages).Length < 2) AndAlso Date.Now < deadline
            Thread.Sleep(50)
        End While
        ' Only the part from "/Help/" on is compared, and both lists are sorted, so neither the
        ' path prefix nor the order of the two launches matters.
        Assert.Equal({"t_logginginquavozaimageservicesconnector.html", "c_imagesettingstab.html"}.Select(Function(n) "/Help/QuavoZa_ImageServices/QuavoZa_ImageServices_help/" & n).OrderBy(Function(p) p),
                     File.ReadAllLines(strPages).Select(Function(p) p.Substring(p.IndexOf("/Help/"))).OrderBy(Function(p) p))
    End Sub

End Class
