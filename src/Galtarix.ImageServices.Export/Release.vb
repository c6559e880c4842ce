Imports Galtarix.ImageServices
Imports Galtarix.ImageServices.Connector
Imports System.Linq
Imports Galtarix.TAPCommon
Imports Galtarix.TAPCommon.TAPLib
Imports Galtarix.ImageServices.ConnectorInterface
Imports System.IO

''' <summary>
''' Exports one document per ReleaseDoc call. The document class, folder and login are kept in
''' fields, so later documents on the same instance reuse them.
''' </summary>
Public Class Release
#Region " Member Variables "

	''' <summary>
	''' Retry paths dispose this shared instance and fetch a new one, so read the connector from
	''' this field at each use rather than keeping a copy.
	''' </summary>
	Private m_oConnector As ConnectorInterface.IConnector = Connector.Connector.GetInstance()
	Private m_oReleaseData As TAPLib.IReleaseDataNet ' Used throughout this Class Module for Release Data from Galtarix Release
	Private m_oLogin As Login
	''' <summary>
	''' The cached login, when it made the session because the stored login failed. The retries in
	''' ReleaseDoc log in with it again.
	''' </summary>
	Private m_oCacheLogin As CacheLogin

	''' <summary>
	''' Set only after the class lookup succeeds. If the lookup throws, the next retry attempt looks
	''' the class up again.
	''' </summary>
	Private m_bIsLoaded As Boolean ' Indicates whether Release and Link data have been read (retrieved from release data)

	''' <summary>
	''' Set by CopyDocument from the document structure: True for TIFF_PDF and TIFF_MULTIFILE, False
	''' for TIFF_PER_DOC.
	''' </summary>
	Private m_bIsMultiDoc As Boolean
	Private m_oDocClass As IBackendObjectClass ' Document class
	''' <summary>
	''' Assigned only when Release_To_Folder is "True". Otherwise it keeps its earlier value,
	''' Nothing on the first document.
	''' </summary>
	Private m_oBackendFolderToRelease As IBackendFolder

#End Region

	Public Sub New(ByVal releaseDataAdapter As ReleaseDataAdapter)
		' Save reference to Release Data in class variable for use throughout this Module
		m_oReleaseData = releaseDataAdapter
		' The login shares the release data, so LoadLoginInformation reads from the same source.
		m_oLogin = New Login(m_oReleaseData)
	End Sub

#Region " Verify or Prompt for Login "

	''' <summary> Loads the login information and connects with it, or with the cached login if that fails. </summary>
	''' <returns> True: Authentication succeeded; False: Authentication failed. </returns>
	Public Function VerifyLogin(ByRef oCacheLogin As CacheLogin) As Boolean
		Dim bIsConnected As Boolean

		m_oLogin.LoadLoginInformation()

		Try ' to connect and authenticate using Galtarix ImageServices Connector
			' Tries the stored login first, then the cached login, then reports failure. If the
			' stored login still throws after five tries, control goes to the outer Catch.
			bIsConnected = RetryConnect(m_oLogin.Username, m_oLogin.Password, m_oLogin.Domain)
			If Not bIsConnected Then
				If (oCacheLogin IsNot Nothing) Then
					Try
						' An exception here is swallowed and the cache is cleared. Control then
						' falls through to the login error below.
						bIsConnected = RetryConnect(oCacheLogin.Username, oCacheLogin.Password, oCacheLogin.Domain)
						If bIsConnected Then
							m_oCacheLogin = oCacheLogin
							Return True
						End If
					Catch ex As Exception
						oCacheLogin = Nothing
					End Try
				End If
				If (Not bIsConnected) Then
					' Without an interactive session, the service-mode message is sent instead of
					' the invalid-password text.
					If Not Environment.UserInteractive Then
						GetLoginErrorDetails(New AuthenticationException(My.Resources.UnableToLoginServiceMode, String.Empty, String.Empty))
					Else
						GetLoginErrorDetails(New AuthenticationException(My.Resources.RES_ERR_INVALIDUSERPASSWORD, String.Empty, String.Empty))
					End If
					Return False
				End If
			End If

		Catch exc As Exception
			' If this is a batch login, try to prompt for login again (if enabled in settings)
			If CustomPropsUtil.ReadCustomProperty(m_oReleaseData.CustomProperties, Constants.CP_ALLOW_LOGIN) = Constants.TAP_TRUE Then
				' Only this path can show a login dialog, and only when Connect threw rather than
				' returned False.
				Return TryToLoginAgain(oCacheLogin, exc)
			Else
				GetLoginErrorDetails(exc)
				Return False
			End If
		End Try

		Return True

	End Function

	''' <summary>
	''' A missing login counts as a failed connect. Exceptions from the connect attempts still
	''' propagate.
	''' </summary>
	Private Function RetryConnect(ByVal oLogin As Login) As Boolean
		If oLogin Is Nothing Then
			Return False
		End If

		Return RetryConnect(oLogin.Username, oLogin.Password, oLogin.Domain)
	End Function

	''' <summary>
	''' Retries only on exceptions, up to 5 tries with a fresh connector and 200 ms between them,
	''' which is at most 800 ms of waiting. A False from Connect is returned at once, and the fifth
	''' exception is rethrown.
	''' </summary>
	Private Function RetryConnect(ByVal strUsername As String, ByVal strPassword As String, ByVal strDomain As String, Optional ByVal isReleaseTime As Boolean = True) As Boolean
		Dim nCounter As Int16 = 0
		For nCounter = 1 To 5
			Try
				Return m_oConnector.Connect(strUsername, strPassword, strDomain, isReleaseTime)
			Catch ex As Exception
				If nCounter < 5 Then
					System.Threading.Thread.Sleep(200)
					Connector.Connector.DisposeInstance(False)
					m_oConnector = Connector.Connector.GetInstance()
				Else
					Throw
				End If
			End Try
		Next

		Return False
	End Function

	''' <summary> If not connected, prompts the Export user once for login information.
	''' </summary>
	''' <param name="innerEx">The inner exception from the previous attempt to connect</param>
	''' <returns>true on success, false on failure</returns>
	''' <remarks></remarks>
	Private Function TryToLoginAgain(ByRef oCacheLogin As CacheLogin, Optional ByVal innerEx As Exception = Nothing) As Boolean

		' Don't allow this batch distribution to proceed without proper login because running unauthenticated probably won't have sufficient privileges
		If Not (Environment.UserInteractive OrElse Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("DISPLAY"))) Then
			GetLoginErrorDetails(innerEx)
			Return False
		End If

		If (oCacheLogin IsNot Nothing) Then
			Dim bIsConnected As Boolean
			Try
				bIsConnected = RetryConnect(oCacheLogin.Username, oCacheLogin.Password, oCacheLogin.Domain)
				If bIsConnected Then
					m_oCacheLogin = oCacheLogin
					Return True
				End If
			Catch ex As Exception
				oCacheLogin = Nothing
			End Try
		End If

		' Create and show Login dialog:
		Using oLoginForm As New LoginForm(m_oLogin, Nothing, True, False)

			' m_oLogin is passed to the form, so its Connector and credentials are read back after
			' the dialog closes.
			Dim oResponse As DialogResult = oLoginForm.ShowDialog()

			Try
				' If user clicked OK, verify Login form's returned values:
				If oResponse = DialogResult.OK Then
					' Retrieve Login form's connector's used in Login form which may use a different server than that specified in Tools/Settings
					m_oConnector = m_oLogin.Connector
					If m_oConnector.IsConnected Then
						' If Login succeeded, keep valid user information for remaining scripts
						If (oCacheLogin Is Nothing) Then
							' ByRef, so the caller keeps these credentials for the documents that
							' follow.
							oCacheLogin = New CacheLogin()
						End If

						oCacheLogin.Username = m_oLogin.Username
						oCacheLogin.Password = m_oLogin.Password
						oCacheLogin.Domain = m_oLogin.Domain
					Else
						' Return an error for invalid login attempt
						GetLoginErrorDetails(New AuthenticationException(My.Resources.RES_ERR_INVALIDUSERPASSWORD, String.Empty, String.Empty))
						Return False
					End If
				Else
					' Cancel - this is when user clicked X to close the form. So returning with exception so that release is rejected.

					' Return an error for invalid login attempt
					Throw New AuthenticationException(My.Resources.RES_ERR_INVALIDUSERPASSWORD, String.Empty, String.Empty)
				End If
			Catch exc As Exception
				' A cancelled dialog reaches here through the exception thrown above. It is
				' reported, and False is returned.
				GetLoginErrorDetails(exc)
				Return False
			End Try
		End Using
		Return True
	End Function

#End Region

#Region " Support Functions "

	''' <summary> Logs the message of the supplied exception and sends it to the Galtarix Release system. </summary>
	''' <param name="ex"></param>
	Private Sub GetLoginErrorDetails(ByRef ex As Exception)
		' ex must not be Nothing, because its Message is read without a check.
		Dim strErrMsg As String = String.Empty

		strErrMsg = ex.Message

		' The message is trimmed for the log but sent to the batch as it is.
		Logger.Log(strErrMsg.Trim(), Logger.Severity.Error, False, Logger.TraceLevel.ERR)

		m_oReleaseData.SendMessage(strErrMsg) ' Logs and displays error messages above in batch
	End Sub

#End Region

	''' <summary>
	''' Looks up the document class once per instance. Any lookup failure propagates to the retry
	''' loop in ReleaseDoc.
	''' </summary>
	Private Function InitializeEntities() As Boolean
		' ********************************************************************
		' This function initializes the Document Object associated
		' with a document class name and Property class
		' ********************************************************************
		Dim strDocClassName As String = String.Empty

		If m_bIsLoaded = False Then ' Determine if document object has already been initialized

			strDocClassName = CustomPropsUtil.ReadCustomProperty(m_oReleaseData.CustomProperties, Constants.CP_DOC_OBJ_CLASS)
			m_oDocClass = GetDocumentClassAndProperty(strDocClassName)
		End If
		m_bIsLoaded = True ' ...flag so that initialization will only occurs once per batch
		Return True
	End Function

	Private Function GetDocumentClassAndProperty(ByVal strDocClassName As String) As IBackendObjectClass
		Dim classDocObjectClass As IBackendObjectClass

		' The True list is searched first. A class found only in the False list is treated below
		' as not writable.
		classDocObjectClass = m_oConnector.GetDocumentClasses(True).FirstOrDefault(Function(t) t.Name = strDocClassName)

		If classDocObjectClass Is Nothing Then

			' The document class might be a 'scan only' class
			classDocObjectClass = m_oConnector.GetDocumentClasses(False).FirstOrDefault(Function(t) t.Name = strDocClassName)

			' A class missing from both lists raises ClassNotFoundException. A class found only in
			' the second list raises DocumentClassAccessDeniedException. Both use the same
			' message.
			If classDocObjectClass Is Nothing Then
				Dim msg = String.Format(My.Resources.DocObjectClassNotFound, strDocClassName)
				Throw New ClassNotFoundException(msg, strDocClassName, String.Empty)

			Else
				' We have a a Document Class object but "writeable" is false because it does not allow writing to it
				' so throw a new exception 
				Dim msg = String.Format(My.Resources.DocObjectClassNotFound, strDocClassName)
				Throw New DocumentClassAccessDeniedException(msg, strDocClassName, String.Empty)
			End If

		End If

		' Add the associated DocumentPropertyClass to the document class
		classDocObjectClass.PropertyClasses.AddRange(m_oConnector.GetDocumentPropertyClass(classDocObjectClass.Name))

		Return classDocObjectClass
	End Function

	''' <summary>
	''' Only the first value whose Destination is "1" is used. If no value matches, the folder field
	''' is left unchanged.
	''' </summary>
	Private Function CreateFolderHierarchy() As Boolean
		' *******************************************************************
		' If the option to release to a folder is set, this function gets
		' or creates the folder named by the value whose Destination is "1".
		' *******************************************************************
		Dim strFolderName As String = String.Empty
		Dim strErrorMessage As String = String.Empty

		' Check the configuration option to release to folder. If the option is set, 
		' get the folder or create it if it does not exist.
		Dim strReleaseToFolder As String = CustomPropsUtil.ReadCustomProperty(m_oReleaseData.CustomProperties, Constants.CP_RELEASE_TO_FOLDER)
		If strReleaseToFolder = Constants.TAP_TRUE Then
			For Each o As ReleaseLib.Value In m_oReleaseData.Values
				If o.Destination = Constants.CP_FOLDER Then
					strFolderName = o.Value
					m_oBackendFolderToRelease = m_oConnector.GetOrCreateFolder(o.Value)

					' A Nothing result aborts this attempt, and ReleaseDoc retries it.
					If m_oBackendFolderToRelease Is Nothing Then
						strErrorMessage = String.Format(My.Resources.CreateFolderFailed, o.Value)
						Throw New PropertyNotFoundException(strErrorMessage, o.Value, String.Empty)
					Else
						Exit For
					End If
				End If
			Next
		End If

		Return True

	End Function

	''' <summary>
	''' Only values whose destination deserializes to a DocumentDestination are written. An unknown
	''' property name throws and aborts the attempt.
	''' </summary>
	Private Function GetLinkValues(ByRef backendDocument As IBackendDocument) As Boolean
		' *******************************************************
		' This function will pick up the linked values passed in  
		' from a release template form and set the property values 
		' in the IBackendDocument object
		' ******************************************************* 
		backendDocument.Name = m_oDocClass.Name
		Dim listProperties As List(Of IBackendPropertyClass) = backendDocument.MetaData
		' Cleared first, so a retry of the same document does not add the values again.
		listProperties.Clear()


		For Each o As ReleaseLib.Value In m_oReleaseData.Values
			Dim destination As Object = DestinationSerializer.Deserialize(o.Destination)

			If TypeOf destination Is DocumentDestination Then
				Dim propertyClass As IBackendPropertyClass = m_oDocClass.PropertyClasses.FirstOrDefault(Function(t) t.Name = DirectCast(destination, DocumentDestination).Name)

				If Not propertyClass Is Nothing Then
					AddBackendValue(listProperties, propertyClass, o.Value)
				Else
					Dim msg = String.Format(My.Resources.DocPropMissing, DirectCast(destination, DocumentDestination).Name)
					Throw New ClassNotFoundException(msg, DirectCast(destination, DocumentDestination).Name, String.Empty)
				End If
			End If
		Next

		Return True
	End Function

	''' <summary>
	''' Builds a new property from the class's Name and TypeID, so the shared class definition keeps
	''' no value.
	''' </summary>
	Private Sub AddBackendValue(ByRef backendPropertyList As List(Of IBackendPropertyClass), ByRef backendPropertyClass As IBackendPropertyClass, ByVal strValue As String)
		' *******************************************************************
		' This function adds a property with its value to the supplied list
		' *******************************************************************
		Dim backendProperty As IBackendPropertyClass = New BackendPropertyClass(backendPropertyClass.Name, backendPropertyClass.TypeID, False)

		backendProperty.Value = strValue

		backendPropertyList.Add(backendProperty)
	End Sub

	Private Function StoreDocument(ByRef backendDocument As IBackendDocument, ByRef backendFolder As IBackendFolder, ByVal strDocClassName As String, ByVal bIsMultiDoc As Boolean) As ReleaseLib.KfxReturnValue
		' *******************************************************************
		' This function releases the document to the ImageServices backend
		' storage. 
		' *******************************************************************
		Dim strDirectoryPath As String = String.Empty

		' The setting is read again here, so a folder is passed only when the option is "True".
		Dim strReleaseToFolder As String = CustomPropsUtil.ReadCustomProperty(m_oReleaseData.CustomProperties, Constants.CP_RELEASE_TO_FOLDER)
		' Check the configuration option to release to folder. If the option is set, 
		' release the document into the folder, otherwise release it without a folder. 
		If strReleaseToFolder = Constants.TAP_TRUE Then
			m_oConnector.ReleaseDocument(backendDocument, backendFolder, strDocClassName, bIsMultiDoc)
		Else
			m_oConnector.ReleaseDocument(backendDocument, Nothing, strDocClassName, bIsMultiDoc)
		End If

		' Always returns KFX_REL_SUCCESS; storage failures reach the caller as exceptions.
		Return ReleaseLib.KfxReturnValue.KFX_REL_SUCCESS
	End Function

	''' <summary>
	''' Returns 0 on success and -1 on any failure. The working folder and the connector instance
	''' are released in every case.
	''' </summary>
	Public Function ReleaseDoc(ByVal releaseDataNet As TAPLib.IReleaseDataNet) As ReleaseLib.KfxReturnValue
		' *******************************************************************
		' This function processes the Release data for Release Documents
		' *******************************************************************
		Dim nReturnVal As ReleaseLib.KfxReturnValue

		Dim sLastError As String = String.Empty

		Dim strTempWorkingDirectory As String = String.Empty

		Dim c_iNumberOfRetries As Int16 = 15

		Try
			m_oReleaseData = releaseDataNet

			' Give the return value an initial error value in case the release fails:
			nReturnVal = ReleaseLib.KfxReturnValue.KFX_REL_ERROR

			' Create the document:
			Dim backendDoc As IBackendDocument = New BackendDocument()

			' Create a temporary working directory.
			strTempWorkingDirectory = CreateReleaseWorkingFolder()

			' Prepare document to be released
			CopyDocument(m_oReleaseData, backendDoc, strTempWorkingDirectory)

			' Files are copied once, above; only the backend steps are retried. Each retry pauses
			' 200 ms, recreates the connector and logs in again.
			Dim nRetryAttempt As Int16 = 0
			For nRetryAttempt = 1 To c_iNumberOfRetries
				Try
					InitializeEntities()

					' Retrieve the linked value from release data and set them in IBackendDocument object
					GetLinkValues(backendDoc)

					' Create the required Subfolder branches
					CreateFolderHierarchy()

					nReturnVal = StoreDocument(backendDoc, m_oBackendFolderToRelease, m_oDocClass.Name, m_bIsMultiDoc)

					Exit For
				Catch ex As Exception
					' Only the last attempt rethrows, and the outer handler turns that into -1.
					If nRetryAttempt = c_iNumberOfRetries Then
						Throw ex
					Else
						System.Threading.Thread.Sleep(200)
						Connector.Connector.DisposeInstance(False)
						m_oConnector = Connector.Connector.GetInstance()
						' The login that made the session logs in again. The result is ignored,
						' so a failed login surfaces on the next attempt. An exception thrown
						' here leaves the loop and goes straight to the outer handler.
						If m_oCacheLogin Is Nothing Then
							RetryConnect(m_oLogin)
						Else
							RetryConnect(m_oCacheLogin.Username, m_oCacheLogin.Password, m_oCacheLogin.Domain)
						End If
					End If
				End Try
			Next

		Catch exc As Exception
			Dim strUserMessage As String

			' Permission errors get a message naming the user. All other errors pass on their own
			' message.
			If TypeOf exc Is UnauthorizedAccessException Then
				strUserMessage = String.Format(My.Resources.FolderInsufficientUserPerms, m_oLogin.Username)
			Else
				strUserMessage = exc.Message
			End If

			' Log the complete error message and inner exception(whatever exists) on the Release server
			sLastError = exc.ToString()
			' The full exception text goes to the log, while the batch receives only the short
			' message.
			Logger.Log(sLastError, False, Logger.TraceLevel.ERR)
			m_oReleaseData.SendMessage(strUserMessage)  ' Display error message in batch
			nReturnVal = ReleaseLib.KfxReturnValue.KFX_REL_ERROR ' Has meaning of "Reject Document" for this error BUT "REJECT DOCUMENT" MESSAGE IS NOT INCLUDED IN ERROR MESSAGE SENT TO RELEASE

		Finally


			' Disposed after every document, whether or not it succeeded.
			Connector.Connector.DisposeInstance(False)

			' Cleanup: Delete the temporary working folder created for this batch
			RemoveRootWorkingFolder(strTempWorkingDirectory)
		End Try

		Return nReturnVal

	End Function

	''' <summary> Create the batch directory under BatchQueue directory </summary>
	''' <returns>directory path for BatchQueue</returns>
	''' <remarks></remarks>
	Private Function CreateReleaseWorkingFolder() As String
		Dim strBaseDirectory As String = GetRootWorkingFolder()
		' A unique subfolder keeps the files of different documents apart.
		Return GeneralUtil.TAPCreateUniqueSubDir(strBaseDirectory)
	End Function

	Private Function GetRootWorkingFolder() As String

		'if we put it in the user temp directory we get permission errors (on vista anyway)

		Return m_oReleaseData.ImageFilePath

    End Function

    ''' <summary>
    ''' Removes the working folder
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RemoveRootWorkingFolder(ByVal folderToRemove As String)
        ' A failed delete is only logged as a warning, so cleanup never changes the release
        ' result.
        Try
            If Directory.Exists(folderToRemove) Then
                Directory.Delete(folderToRemove, True)
            End If
        Catch ex As Exception
            Logger.Log(ex.Message, False, Logger.TraceLevel.WRN)
        End Try
    End Sub

    ''' <summary>
    ''' This function packages a backend document from an oReleaseData object
    ''' </summary>
    ''' <param name="releaseDataNet">   
    ''' Contains the release data of the document. </param>
    ''' <param name="backendDocument">    
    ''' The structure containing the data for the document to be sent to the backend</param>
    ''' <param name="strTempWorkingDirectory">
    ''' Specifies the temp working directory for extracting documents from release data</param>
    ''' <returns>True or False indicating success or failure</returns>   
    Public Function CopyDocument(ByVal releaseDataNet As TAPLib.IReleaseDataNet, ByRef backendDocument As IBackendDocument, ByVal strTempWorkingDirectory As String) As Boolean

        Dim nForm As Int16
        Dim eImageType As TAPLib.AC_IMAGE_TYPE
        Dim strFileExtension As String
        Dim strFilePath As String
        Dim strFileNameImage As String = String.Empty
        Dim strFileNameEDocument As String = String.Empty

        Dim strImageType As String = CustomPropsUtil.ReadCustomProperty(releaseDataNet.CustomProperties, Constants.CP_IMAGE_TYPE)
        ' Enum.Parse throws when Image_Type is missing or names no member. That error is reported
        ' through ReleaseDoc's handler.
        eImageType = System.Enum.Parse(GetType(TAPLib.AC_IMAGE_TYPE), strImageType)

        ' An empty page list is allowed only for TIFF_PDF, where a PDF or electronic files may
        ' still be present.
        If (m_oReleaseData.ImageFiles.Count() = 0 AndAlso GeneralUtil.GetDocumentType(eImageType) <> TAPConstants.DocumentStructure.TIFF_PDF) Then
            Throw New NothingToReleaseException(My.Resources.NoPagesToRelease)
        End If

        Select Case (GeneralUtil.GetDocumentType(eImageType))

            Case TAPConstants.DocumentStructure.TIFF_PDF
                Dim bTiffAddedToDocumentParts As Boolean
                Dim strFullPath As String = String.Empty
                m_bIsMultiDoc = True
                releaseDataNet.CopyGaltarixPDFFileToPath(strTempWorkingDirectory)
                ' The expected PDF name is the document ID in hex, left-padded to 8 digits. For
                ' example, ID 255 gives 000000FF plus the image extension.
                strFullPath = strTempWorkingDirectory & "\" & PadFileName(Hex(releaseDataNet.UniqueDocumentID)) & "." & GeneralUtil.GetImageExtension(eImageType)

                bTiffAddedToDocumentParts = False
                If Not File.Exists(strFullPath) Then
                    ' A missing PDF is accepted only when there are files and none of them is an
                    ' image. In every other case it throws.
                    If Not (releaseDataNet.ImageFiles.Count() <> 0 AndAlso Not DocumentContainsImages(m_oReleaseData)) Then
                        Throw New Exception(My.Resources.GaltarixPdfFileNotFound)
                    End If
                Else 'File exist add it 
                    strFileNameImage = Path.GetFileName(strFullPath)
                    AddOneDocumentPart(backendDocument, True, strFileNameImage, strFullPath)
                End If

                ' Copy the non image files to the temp directory
                CopyNonImageFiles(releaseDataNet, strTempWorkingDirectory)

                For nForm = 1 To releaseDataNet.ImageFiles.Count
                    If Not String.IsNullOrEmpty(releaseDataNet.ImageFiles(nForm).NonImageFileExtension) Then
                        strFileExtension = releaseDataNet.ImageFiles(nForm).NonImageFileExtension
                        GetFileNameOfEDocumentByIndex(releaseDataNet, nForm, strFileExtension, strFileNameEDocument, strFilePath)
                        AddOneDocumentPart(backendDocument, False, strFileNameEDocument, strFilePath)
                    End If
                Next nForm

            ' All images become a single part whose source is the released directory. Each
            ' electronic file becomes its own part.
            Case TAPConstants.DocumentStructure.TIFF_MULTIFILE
                Dim bTiffAddedToDocumentParts As Boolean
                m_bIsMultiDoc = True
                ' Copy image and non image files from KTM workspace to specified folder
                releaseDataNet.ImageFiles.Copy(strTempWorkingDirectory, eImageType)
                strFilePath = releaseDataNet.ImageFiles.ReleasedDirectory
                bTiffAddedToDocumentParts = False
                For nForm = 1 To releaseDataNet.ImageFiles.Count
                    If Not String.IsNullOrEmpty(releaseDataNet.ImageFiles(nForm).NonImageFileExtension) Then
                        strFileExtension = releaseDataNet.ImageFiles(nForm).NonImageFileExtension
                        GetFileNameOfEDocumentByIndex(releaseDataNet, nForm, strFileExtension, strFileNameEDocument, strFilePath)
                        AddOneDocumentPart(backendDocument, False, strFileNameEDocument, strFilePath)
                    Else
                        If Not bTiffAddedToDocumentParts Then
                            ' Reset because the call above overwrites strFilePath ByRef with an
                            ' electronic-file path.
                            strFilePath = releaseDataNet.ImageFiles.ReleasedDirectory
                            AddOneDocumentPart(backendDocument, True, String.Empty, strFilePath)
                            bTiffAddedToDocumentParts = True
                        End If
                    End If
                Next

            ' Each page and each electronic file becomes its own part.
            Case TAPConstants.DocumentStructure.TIFF_PER_DOC
                m_bIsMultiDoc = False

                ' Copy image and non image files from KTM workspace to specified folder
                releaseDataNet.ImageFiles.Copy(strTempWorkingDirectory, eImageType)

                strFilePath = releaseDataNet.ImageFiles.ReleasedDirectory
                ' Create one document part per image or per non image
                For nForm = 1 To releaseDataNet.ImageFiles.Count
                    If Not String.IsNullOrEmpty(releaseDataNet.ImageFiles(nForm).NonImageFileExtension) Then
                        strFileExtension = releaseDataNet.ImageFiles(nForm).NonImageFileExtension
                        GetFileNameOfEDocumentByIndex(releaseDataNet, nForm, strFileExtension, strFileNameEDocument, strFilePath)
                        AddOneDocumentPart(backendDocument, False, strFileNameEDocument, strFilePath)
                    Else
                        strFileExtension = GeneralUtil.GetImageExtension(eImageType)
                        If releaseDataNet.UseOriginalFileNames <> 0 Then
                            strFileNameImage = String.Format("{0}.{1}", releaseDataNet.ImageFiles(nForm).RawOriginalFileName, strFileExtension)
                            strFilePath = String.Format("{0}\{1}", releaseDataNet.ImageFiles.ReleasedDirectory, strFileNameImage)
                        Else
                            ' Without original names, the 1-based index in hex is used. For
                            ' example, page 10 gives A plus the extension.
                            strFileNameImage = String.Format("{0}.{1}", Hex(nForm), strFileExtension)
                            strFilePath = String.Format("{0}\{1}", releaseDataNet.ImageFiles.ReleasedDirectory, strFileNameImage)
                        End If

                        AddOneDocumentPart(backendDocument, True, strFileNameImage, strFilePath)
                    End If
                Next
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Adds one Document part object to the backendDocument structure
    ''' </summary>
    Private Sub AddOneDocumentPart(ByRef backendDocument As IBackendDocument, ByVal bIsImage As Boolean, ByVal strFileName As String, ByVal strFilePath As String)

        ' Parts are added in call order, so the page order follows the loop order.
        Dim documentPart As IBackendDocumentPart = New BackendDocumentPart
        With documentPart
            .IsImage = bIsImage
            .Name = strFileName
            .SourcePath = strFilePath
        End With

        backendDocument.DocumentParts.Add(documentPart)

    End Sub

    ''' <summary>
    ''' Creates the file name for eDocument by file extension
    ''' </summary>
    ''' <param name="releaseDataNet"></param> 
    ''' <param name="nCounter"></param> 
    ''' <param name="strFileExtension"></param>
    ''' <param name="strFileName"></param> 
    ''' <param name="strFilePath"></param>
    ''' <remarks></remarks>
    Private Sub GetFileNameOfEDocumentByIndex(ByVal releaseDataNet As TAPLib.IReleaseDataNet, ByVal nCounter As Integer, ByVal strFileExtension As String, ByRef strFileName As String, ByRef strFilePath As String)
        ' Electronic files are taken from NonImageFilesReleasedDirectory, not from
        ' ReleasedDirectory. For example, index 12 gives C plus the extension.
        If releaseDataNet.UseOriginalFileNames <> 0 Then
            strFileName = String.Format("{0}.{1}", releaseDataNet.ImageFiles(nCounter).RawOriginalFileName, strFileExtension)
            strFilePath = String.Format("{0}\{1}", releaseDataNet.ImageFiles.NonImageFilesReleasedDirectory, strFileName)
        Else
            strFileName = String.Format("{0}.{1}", Hex(nCounter), strFileExtension)
            strFilePath = String.Format("{0}\{1}", releaseDataNet.ImageFiles.NonImageFilesReleasedDirectory, strFileName)
        End If
    End Sub

    ''' <summary> Pads the Left side of the supplied string with 0's to make it 
    ''' a string of 8 characters long </summary>
    ''' <param name="strFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PadFileName(ByVal strFileName As String) As String
        ' Prepends 8 minus the length in zeros. For example, "FF" gives "000000FF". Strings of 8
        ' or more characters are returned unchanged.
        Dim nLenOfStr As Int16
        Dim strRetVal As String = String.Empty

        For nLenOfStr = Len(strFileName) To 7
            strRetVal = strRetVal & "0"
        Next

        Return strRetVal & strFileName

    End Function

    ''' <summary>
    ''' Copies once if any entry has an electronic-file extension. It then deletes the
    ''' document-ID-named .TIF from the temp folder if one exists.
    ''' </summary>
    Private Sub CopyNonImageFiles(ByVal releaseDataNet As TAPLib.IReleaseDataNet, ByVal strTempWorkingDirectory As String)
        Dim nCounterNonImageRecords As Integer
        Dim bDeleteTiffFile As Boolean
        Dim strTifFileNameToDelete As String

        bDeleteTiffFile = False

        For nCounterNonImageRecords = 1 To releaseDataNet.ImageFiles.Count()
            If (Not String.IsNullOrEmpty(releaseDataNet.ImageFiles(nCounterNonImageRecords).NonImageFileExtension)) Then

                ' Since you have non image records, copy the non image records
                ' Copy tiff and non image files from KTM workspace to specified folder
                releaseDataNet.ImageFiles.Copy(strTempWorkingDirectory)
                bDeleteTiffFile = True
                Exit For
            End If
        Next nCounterNonImageRecords
        If bDeleteTiffFile Then
            strTifFileNameToDelete = PadFileName(Hex(releaseDataNet.UniqueDocumentID)) & ".TIF"
            If System.IO.File.Exists(strTempWorkingDirectory & "\" & strTifFileNameToDelete) Then
                System.IO.File.Delete(strTempWorkingDirectory & "\" & strTifFileNameToDelete)
            End If
        End If
    End Sub

    ''' <summary>
    ''' True when at least one entry has no electronic-file extension. False for an empty list.
    ''' </summary>
    Private Function DocumentContainsImages(ByVal releaseDataNet As TAPLib.IReleaseDataNet) As Boolean
        Dim nCounter As Integer
        Dim bContainsImages As Boolean

        bContainsImages = False

        For nCounter = 1 To releaseDataNet.ImageFiles.Count()
            If (String.IsNullOrEmpty(releaseDataNet.ImageFiles(nCounter).NonImageFileExtension)) Then
                bContainsImages = True
                Exit For
            End If
        Next nCounter

        Return bContainsImages
    End Function

    Private Sub Class_Finalize()
        If Not m_oConnector Is Nothing Then
            m_oConnector.Disconnect(False)
		End If
	End Sub

End Class
