' Wraps an IDMObjects document library as one shared IConnector. Callers get the instance from
' GetInstance, sign in with Connect, then list classes and properties, get or create a root-level
' folder, and release documents into it, ending with Disconnect or DisposeInstance. Connect picks
' the library whose name equals the domain, logs on and checks that it can list document classes;
' every later library call works on that stored library, so Connect must succeed first.
' ReleaseDocument builds documents with AssignDocClassAndProperties, saves them with retried
' SaveDoc calls, and files them with FileInFolder, which finds the folder through the one-entry
' folder cache that GetOrCreateFolder also fills. COM objects are released explicitly with
' Marshal.ReleaseComObject throughout.
Imports IDMObjects
Imports System.IO
Imports Galtarix.ImageServices.ConnectorInterface

Public Class Connector
    Implements Galtarix.ImageServices.ConnectorInterface.IConnector
    ''' <summary>
    ''' Shared slot for the single instance. GetInstance fills it on first use and DisposeInstance
    ''' empties it after disconnecting, so the next GetInstance builds a fresh connector.
    ''' </summary>
    Private Shared m_oThisInstance As Galtarix.ImageServices.ConnectorInterface.IConnector
    ''' <summary>
    ''' Neighborhood created by Connect and used to enumerate libraries. GetDomainList replaces it
    ''' with its own and leaves it Nothing.
    ''' </summary>
    Private m_oNeighborhood As Neighborhood
    ''' <summary>
    ''' Library chosen and logged on by Connect, and needed by every class, folder and document
    ''' method. IsGoodLibrary clears it when the class listing fails.
    ''' </summary>
    Private m_oLibrary As Library
    ''' <summary>
    ''' Most recent class listing, overwritten by GetClasses and AssignDocClassAndProperties.
    ''' GetDocumentClasses and GetDocumentPropertyClass read it right after refreshing it.
    ''' </summary>
    Private m_oClasses As ObjectSet
    ''' <summary>
    ''' One-entry cache of the last folder found or created. GetCacheFolder drops it when a
    ''' different name is asked for, and FindFolder and GetIDMFolder build their result from it.
    ''' </summary>
    Private m_oCacheFolder As Folder
    ''' <summary>
    ''' Credentials kept from Connect. The user name is also used in IsOtherClientLoggedOn's prefix
    ''' test and in permission error messages.
    ''' </summary>
    Private m_strUserName As String
    Private m_strPassword As String
    Private m_strDomain As String
    ''' <summary>
    ''' Set only after Connect finishes without an exception, cleared by Disconnect, and exposed
    ''' through IsConnected.
    ''' </summary>
    Private m_bIsConnected As Boolean = False
    Private m_bReleaseTime As Boolean

    ''' <summary>
    ''' Protected, so outside code goes through GetInstance rather than creating separate
    ''' connectors.
    ''' </summary>
    Protected Sub New()
    End Sub
#Region "Connection 1 - Create Instance and dispose member variables in connector"
    ''' <summary>
    ''' Creates the connector on the first call and returns that same object afterwards, until
    ''' DisposeInstance clears it.
    ''' </summary>
    Public Shared Function GetInstance() As Galtarix.ImageServices.ConnectorInterface.IConnector

        If m_oThisInstance Is Nothing Then
            m_oThisInstance = New Connector
        End If
        Return m_oThisInstance

    End Function

    ''' <summary>
    ''' Disconnects the shared instance, logging off first when islogout is True, then drops it.
    ''' Nothing happens if no instance exists.
    ''' </summary>
    Public Shared Sub DisposeInstance(Optional ByVal islogout As Boolean = False)
        If Not m_oThisInstance Is Nothing Then
            m_oThisInstance.Disconnect(islogout)
            m_oThisInstance = Nothing
        End If
    End Sub
#End Region

#Region " Logout Start ("
    ''' <summary>
    ''' Logs off the library named domain through its own fresh Neighborhood, independent of
    ''' m_oLibrary and the Connect session. A library that is not logged on is left alone, and this
    ''' works without a prior Connect.
    ''' </summary>
    Public Sub Logout(ByVal domain As String) Implements Galtarix.ImageServices.ConnectorInterface.IConnector.Logout
        Dim oNeighborhood As New Neighborhood
        Dim oLibrary As Library = Nothing

        For Each oLibrary In oNeighborhood.Libraries
            If oLibrary.Name = domain Then
                Dim isLogin As Boolean = oLibrary.GetState(idmLibraryState.idmLibraryLoggedOn)
                If isLogin Then
                    oLibrary.Logoff()
                    ' A short pause after Logoff, before the library and neighborhood objects are
                    ' released.
                    System.Threading.Thread.Sleep(100)
                    Exit For
                End If
            End If
        Next


        ' Releases whatever object the loop variable still holds after the loop: the logged-off
        ' library, or otherwise the last library enumerated.
        If Not oLibrary Is Nothing Then
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oLibrary)
                oLibrary = Nothing
            Catch

            End Try
        End If
        If Not oNeighborhood Is Nothing Then
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oNeighborhood)
                oNeighborhood = Nothing
            Catch

            End Try
        End If
    End Sub
#End Region

#Region " Disconnect ("
    ''' <summary>
    ''' Logs off only when islogout is True. By default the server session stays signed in and only
    ''' this process's references are dropped.
    ''' </summary>
    Public Sub Disconnect(Optional ByVal islogout As Boolean = False) Implements Galtarix.ImageServices.ConnectorInterface.IConnector.Disconnect
        ' The order of releasing COM components of QuavoZa is very importance.
        If (m_oLibrary IsNot Nothing) Then
            Try
                If (islogout = True) Then
                    m_oLibrary.Logoff()
                End If
            Catch
            End Try
        End If

        ' Each release sits in its own empty Catch, so a failure on one object does not stop the
        ' later releases or the state reset.
        If Not m_oCacheFolder Is Nothing Then
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_oCacheFolder)
                m_oCacheFolder = Nothing
            Catch

            End Try
        End If
        If Not m_oClasses Is Nothing Then
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_oClasses)
                m_oClasses = Nothing
            Catch

            End Try
        End If

        If Not m_oLibrary Is Nothing Then
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_oLibrary)
                m_oLibrary = Nothing
            Catch

            End Try
        End If

        ' Every library reached through the neighborhood is released before the neighborhood
        ' itself.
        If Not m_oNeighborhood Is Nothing Then
            Try
                Dim oLibrary As Library = Nothing
                For Each oLibrary In m_oNeighborhood.Libraries
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(oLibrary)
                    oLibrary = Nothing
                Next
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_oNeighborhood)
                m_oNeighborhood = Nothing
            Catch

            End Try
        End If

        m_bIsConnected = False

        ' Blocks until the finalizers queued so far have run, after the COM references above were
        ' released.
        System.GC.WaitForPendingFinalizers()
    End Sub
#End Region

#Region " Connection 2 - Connect with credentials ("
    ''' <summary>
    ''' Returns True when the named library is logged on and passes IsGoodLibrary. If no library has
    ''' the domain name, no exception is raised and False is returned. Logon and library-check
    ''' failures raise AuthenticationException; other errors are wrapped in ConnectException with
    ''' the original as the inner exception.
    ''' </summary>
    Public Function Connect(ByVal strUserName As String, ByVal strPassword As String, ByVal strDomain As String, Optional bReleaseTime As Boolean = False) As Boolean Implements Galtarix.ImageServices.ConnectorInterface.IConnector.Connect
        Dim bLogin As Boolean = False
        Dim oLibrary As Library
        m_bIsConnected = False

        m_bReleaseTime = bReleaseTime
        Try
            m_strUserName = strUserName
            m_strPassword = strPassword
            m_strDomain = strDomain
            ' A fresh neighborhood is created on each call; IsOtherClientLoggedOn and the loop
            ' below both enumerate it.
            m_oNeighborhood = New Neighborhood

            'Stop when another client is already logged on.
            If (Me.IsOtherClientLoggedOn(bReleaseTime) = True) Then
                ' Raised before any library is logged on by this call.
                Throw New AuthenticationException(My.Resources.RES_ERR_OtherISServerKeeping, String.Empty, String.Empty)
            End If

            oLibrary = Nothing

            ' Walks the libraries in order. Non-matching ones are released as they pass; the
            ' matching one becomes m_oLibrary and ends the loop.
            For Each oLibrary In m_oNeighborhood.Libraries
                If oLibrary.Name = strDomain Then
                    ' An existing logged-on state is reused without calling Logon again.
                    bLogin = oLibrary.GetState(idmLibraryState.idmLibraryLoggedOn)
                    If bLogin = False Then
                        bLogin = oLibrary.Logon(m_strUserName, m_strPassword) 'if it's alread login, will not login again.
                    End If
                    ' Stored before the login check so IsGoodLibrary can read it. When that check
                    ' fails, IsGoodLibrary releases and clears it.
                    m_oLibrary = oLibrary
                    If Not bLogin Then
                        Throw New AuthenticationException(My.Resources.RES_ERR_QUAVOZALOGINFAILED, String.Empty, String.Empty)
                    End If

                    ' A library that logs on but lists no document classes is rejected with the
                    ' other-server message.
                    If Me.IsGoodLibrary() = False Then
                        Throw New AuthenticationException("Not good library: " & My.Resources.RES_ERR_OtherISServerKeeping, String.Empty, String.Empty)
                    End If
                    Exit For
                Else
                    If Not oLibrary Is Nothing Then
                        System.Runtime.InteropServices.Marshal.ReleaseComObject(oLibrary)
                        oLibrary = Nothing
                    End If
                End If
            Next
        Catch ex As ObjectDisposedException
            Throw New ConnectException("ObjectDisposedException - " & ex.Message, String.Empty, ex.ToString, ex)

        Catch ex As AuthenticationException
            ' Authentication failures pass through unwrapped, so callers can tell them apart from
            ' connection errors.
            Throw ex

        Catch ex As Exception
            Throw New ConnectException(ex.Message, String.Empty, ex.ToString(), ex)

        End Try

        m_bIsConnected = bLogin
        Return bLogin

    End Function

    ''' <summary>
    ''' Decides whether another session holds a library. Without bReleaseTime, any logged-on library
    ''' counts, including the one being connected. With it, the target domain is ignored and a
    ''' library with no active user name is skipped. Other libraries count only when the active user
    ''' name does not start with the user name plus a colon. For user "scan", "scan:2" is treated as
    ''' this client and "ops:1" as another.
    ''' </summary>
    Private Function IsOtherClientLoggedOn(Optional bReleaseTime As Boolean = False) As Boolean
        Dim bLogged As Boolean = False
        Dim oLibrary As Library = Nothing
        For Each oLibrary In m_oNeighborhood.Libraries
            bLogged = oLibrary.GetState(idmLibraryState.idmLibraryLoggedOn)
            If bLogged Then
                If (bReleaseTime) Then
                    If (oLibrary.Name <> m_strDomain) Then
                        Dim isNullActiveuser As Boolean = (oLibrary.ActiveUser Is Nothing OrElse String.IsNullOrEmpty(oLibrary.ActiveUser.Name))
                        If (isNullActiveuser) Then Continue For

                        If Not (oLibrary.ActiveUser.Name.StartsWith(m_strUserName & ":")) Then
                            Return True
                        End If
                    End If
                Else
                    Return True
                End If
            End If
        Next

        ' Reached when no library was counted as held by another session.
        Return False

    End Function

    ''' <summary>
    ''' Returns True when the active user already equals m_strUserName. Otherwise it logs off and
    ''' logs on again with the stored credentials and returns that result. With no active user it
    ''' falls through to the default False, and any exception also gives False.
    ''' </summary>
    Private Function IsValidUser(ByRef oLib As Library, ByVal strUserName As String) As Boolean
        Try
            If Not oLib.ActiveUser Is Nothing Then
                If oLib.ActiveUser.Name <> m_strUserName Then
                    'Using an admin user make sense.
                    'Or use the default domain user.
                    oLib.Logoff()
                    Return oLib.Logon(m_strUserName, m_strPassword)
                Else
                    Return True
                End If
            End If
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' A library is good when its unfiltered document-class listing has at least one entry. On
    ''' failure the library is released and m_oLibrary is cleared.
    ''' </summary>
    Private Function IsGoodLibrary() As Boolean
        Dim oClasses As ObjectSet = Nothing
        Dim bGoodLibrary As Boolean
        Dim getclass_complete As Boolean = False
        bGoodLibrary = False

        'Use ImageServices account to try to get classes. If ok, then good.
        Try
            ' A throwing listing leaves oClasses Nothing, which the next test treats as not good.
            oClasses = m_oLibrary.FilterClassDescriptions(idmObjectType.idmObjTypeDocument, idmLibraryFilterClass.idmFilterClassAll)
        Catch
            bGoodLibrary = False
        End Try


        If m_oLibrary Is Nothing OrElse oClasses Is Nothing OrElse oClasses.Count <= 0 Then getclass_complete = False Else getclass_complete = True

        If getclass_complete Then bGoodLibrary = True

        ' The listing is only a probe and is released whatever the result.
        If Not oClasses Is Nothing Then
            System.Runtime.InteropServices.Marshal.ReleaseComObject(oClasses)
            oClasses = Nothing
        End If

        If Not bGoodLibrary Then
            If Not m_oLibrary Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_oLibrary)
                m_oLibrary = Nothing
            End If
        End If

        Return bGoodLibrary

    End Function

#End Region

#Region " Wait until other quavoza client logout "
    ''' <summary>
    ''' Creates an empty marker file at the given path if it is absent, closing the handle at once.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub CreateId_IDMSyncWaitLogout(Optional ByVal strFilePath As String = "C:\IDMSyncWaitLogout.kec")

        Dim fs As FileStream = Nothing
        Try
            If Not System.IO.File.Exists(strFilePath) Then
                fs = System.IO.File.Create(strFilePath)
            End If
        Catch ex As Exception

        Finally
            If fs IsNot Nothing Then fs.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the marker file if it is present. Errors are ignored.
    ''' </summary>
    Private Sub DeleteId_IDMSyncWaitLogout(Optional ByVal strFilePath As String = "C:\IDMSyncWaitLogout.kec")
        Try
            If System.IO.File.Exists(strFilePath) Then
                System.IO.File.Delete(strFilePath)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wait until other quavoza client logged out. It's used to prevent processing up file of other quavoza client. (Timeout= 2 min)
    ''' </summary>
    ''' <param name="strFilePath">For changing the default semaphore path </param>
    ''' <returns>True if this session can go up file. False when kec file is stay for in the current client for 2 min.</returns>
    ''' <remarks></remarks>
    Private Function IDMWaitLogout(Optional ByVal strFilePath As String = "C:\IDMSyncWaitLogout.kec") As Boolean
        ' Polls for the marker every 100 ms. ispent grows by 100 on each pass, so the 120000 ms
        ' limit is reached on the 1200th pass. At that point the marker at the default path, not
        ' strFilePath, is deleted and False is returned.
        Dim bWaiting As Boolean = True
        Dim itimeout As Integer = 2 * 60 * 1000
        Dim ispent As Integer = 0
        While bWaiting
            If (System.IO.File.Exists(strFilePath)) Then
                bWaiting = True
                System.Threading.Thread.Sleep(100)
            Else
                bWaiting = False
            End If

            ispent += 100
            ' Exact equality is reached because both values are multiples of 100.
            If (ispent = itimeout) Then
                DeleteId_IDMSyncWaitLogout()
                Return False
            End If
        End While
        Return True
    End Function
#End Region

#Region " Get Document Classes ("
    ''' <summary>
    ''' Refreshes m_oClasses only while the library is logged on; otherwise m_oClasses keeps
    ''' whatever listing it already held. A failing call sets it to Nothing.
    ''' </summary>
    Private Sub GetClasses(Optional ByVal bFilterClassAllowsInstance As Boolean = False)
        If Not m_oLibrary Is Nothing AndAlso m_oLibrary.GetState(idmLibraryState.idmLibraryLoggedOn) Then
            Try
                If bFilterClassAllowsInstance Then
                    'ClassAllowsInstance should be used when getting values in importprofile window, supposed to return classes that was created in Quavoza.
                    m_oClasses = m_oLibrary.FilterClassDescriptions(idmObjectType.idmObjTypeDocument, idmLibraryFilterClass.idmFilterClassAllowsInstance)
                Else
                    'Normally when user try to contribute file, no one class has been create in Quavoza before. It should be returned class which was just created in ImageServices. 
                    m_oClasses = m_oLibrary.FilterClassDescriptions(idmObjectType.idmObjTypeDocument, idmLibraryFilterClass.idmFilterClassAll)

                End If
            Catch ex As Exception
                m_oClasses = Nothing
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty list when there is no logged-on library or the listing fails.
    ''' </summary>
    Public Function GetDocumentClasses(Optional ByVal bFilterClassAllowsInstance As Boolean = False) As List(Of IBackendObjectClass) Implements Galtarix.ImageServices.ConnectorInterface.IConnector.GetDocumentClasses
        Dim aClassList As New List(Of Galtarix.ImageServices.ConnectorInterface.IBackendObjectClass)
        If Not m_oLibrary Is Nothing AndAlso m_oLibrary.GetState(idmLibraryState.idmLibraryLoggedOn) Then
            'Get the classes from getclass.
            GetClasses(bFilterClassAllowsInstance)
            ' A listing that failed leaves m_oClasses Nothing, and the list stays empty.
            If m_oClasses Is Nothing Then Return aClassList
            ' Only the class names are copied into BackendObjectClass objects.
            For Each oClassDescription As IDMObjects.ClassDescription In m_oClasses
                aClassList.Add(New BackendObjectClass(oClassDescription.Name))
            Next
        End If

        Return aClassList

    End Function

    ''' <summary>
    ''' Looks up strClassName in the unfiltered class listing and returns its writable properties
    ''' with name, type ID and required flag. Throws when no listing can be had, and returns an
    ''' empty list when the class is not found. The name match is exact, including case.
    ''' </summary>
    Public Function GetDocumentPropertyClass(ByVal strClassName As String) As List(Of IBackendPropertyClass) Implements Galtarix.ImageServices.ConnectorInterface.IConnector.GetDocumentPropertyClass
        Dim aPropertyClass As New List(Of Galtarix.ImageServices.ConnectorInterface.IBackendPropertyClass)
        Dim oClass As IDMObjects.ClassDescription
        Dim aClassName(0) As String
        Dim oPropClass As Galtarix.ImageServices.ConnectorInterface.IBackendPropertyClass
        Dim oProperty As IDMObjects.PropertyDescription = Nothing
        Dim oProperties As IDMObjects.PropertyDescriptions = Nothing
        Dim oClassDes As IDMObjects.ClassDescription = Nothing
        aClassName(0) = strClassName

        GetClasses(False)
        If m_oClasses Is Nothing Then Throw New Exception("Cannot get document classes")

        oClass = Nothing
        ' Classes that do not match are released as the loop passes them; the match is kept in
        ' oClassDes.
        For Each oClass In m_oClasses
            'Object Name
            If oClass.Name = strClassName Then
                oClassDes = oClass
                Exit For
            End If
            If Not oClass Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oClass)
                oClass = Nothing
            End If

        Next

        If oClassDes Is Nothing Then Return aPropertyClass

        oProperties = oClassDes.PropertyDescriptions

        oProperty = Nothing
        For Each oProperty In oProperties
            If (oProperty.GetState(idmPropDescState.idmPropReadOnly)) Then Continue For 'Skips the system property

            ' IsRequired starts False and is raised only for properties in the required state.
            oPropClass = New BackendPropertyClass(oProperty.Name, oProperty.TypeID, False)
            If oProperty.GetState(idmPropDescState.idmPropRequired) Then oPropClass.IsRequired = True
            aPropertyClass.Add(oPropClass)
        Next

        If Not oClassDes Is Nothing Then
            System.Runtime.InteropServices.Marshal.ReleaseComObject(oClassDes)
            oProperty = Nothing
        End If

        Return aPropertyClass

    End Function
#End Region

#Region " Get all domain in ECMS server. "
    ''' <summary>
    ''' Lists the names of libraries whose system type is idmSysTypeIS, in enumeration order,
    ''' releasing each library as it goes. It needs no connection. m_oNeighborhood is replaced here
    ''' and left Nothing at the end, so the neighborhood held from Connect is no longer referenced.
    ''' </summary>
    Public Function GetDomainList() As List(Of String) Implements Galtarix.ImageServices.ConnectorInterface.IConnector.GetDomainList
        Dim domainList As New List(Of String)
        m_oNeighborhood = New Neighborhood
        Dim oLib As Library = Nothing
        For Each oLib In m_oNeighborhood.Libraries
            If oLib.SystemType = idmSysTypeOptions.idmSysTypeIS Then
                domainList.Add(oLib.Name)
            End If
            If Not oLib Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oLib)
                oLib = Nothing
            End If
        Next

        If Not m_oNeighborhood Is Nothing Then
            System.Runtime.InteropServices.Marshal.ReleaseComObject(m_oNeighborhood)
            m_oNeighborhood = Nothing
        End If

        Return domainList
    End Function
#End Region

#Region " GetOrCreateFolder (release) ("
    ''' <summary>
    ''' Validates the name, then returns the existing root-level folder or creates one. Checks run
    ''' in order: empty name, listed characters, then length over 18. A 19-character name free of
    ''' listed characters passes the character test and fails the length test. Needs m_oLibrary from
    ''' Connect. Both paths leave the folder in m_oCacheFolder for FileInFolder to reuse.
    ''' </summary>
    Public Function GetOrCreateFolder(ByVal folderpath As String) As Galtarix.ImageServices.ConnectorInterface.IBackendFolder Implements Galtarix.ImageServices.ConnectorInterface.IConnector.GetOrCreateFolder
        Dim oIBackend As IBackendFolder
        Dim strMessage As String, strErrMsg As String
        If String.IsNullOrEmpty(folderpath) Then
            'Set error message
            Throw New InvalidFolderNameException(My.Resources.RES_ERR_BLANKFOLDERNAME, String.Empty, String.Empty)

        End If

        Dim isValidFolerName = Me.IsValidFolderName(folderpath)
        If (isValidFolerName = False) Then
            strMessage = folderpath & " " & My.Resources.RES_ERR_FOLDERINVALIDCHAR1 & My.Resources.RES_ERR_FOLDERINVALIDCHAR2
            Throw New InvalidFolderNameException(strMessage, String.Empty, String.Empty)
        End If

        isValidFolerName = Me.VerifyFolderMaxLength(folderpath)
        If (isValidFolerName = False) Then
            strErrMsg = "The folder name " & folderpath & My.Resources.RES_ERR_FOLDERNAMETOOLONG
            Throw New InvalidFolderNameException(strErrMsg, String.Empty, String.Empty)
        End If

        oIBackend = Nothing
        'First, look for the IDMFolder
        oIBackend = Me.FindFolder(folderpath)

        ' A found folder is refused when the library does not report the state that allows adding
        ' root-level folders.
        If Not oIBackend Is Nothing Then
            If Not m_oLibrary.GetState(idmLibraryState.idmLibraryCanAddRootLevelFolders) Then
                'Raise an error
                Throw New FolderAccessDeniedException(String.Format(My.Resources.RES_ERR_FOLDERACCESSDENIED, folderpath), folderpath, String.Empty)

            End If
        End If

        'If the IDMFolder was not found, create it
        If oIBackend Is Nothing Then
            ' Any failure while creating, whatever its cause, surfaces as
            ' FolderAccessDeniedException with the folder name and without the original exception.
            Try
                oIBackend = Me.CreateFolder(folderpath)
            Catch ex As Exception
                Throw New FolderAccessDeniedException(String.Format(My.Resources.RES_ERR_FOLDERACCESSDENIED, folderpath), folderpath, String.Empty)
            End Try

        End If

        Return oIBackend

    End Function

#End Region

#Region " Release_Doc ( release document ) "
    ''' <summary>
    ''' Turns one backend document into library documents. Image parts form the main document: in
    ''' multi-doc mode only the first image's file is saved and later images are passed over;
    ''' otherwise all image paths are gathered and saved together. Each non-image part with a path
    ''' becomes its own attachment with the same class and metadata. For parts [image a, image b,
    ''' file c], the main gets a and b without multi-doc, and only a with it; c is an attachment
    ''' either way.
    ''' </summary>
    Public Sub ReleaseDocument(ByRef document As IBackendDocument, ByVal oFolder As IBackendFolder, ByVal strDocClassName As String, ByVal bIsMultiDoc As Boolean) Implements IConnector.ReleaseDocument
        ' A document with no parts is rejected before any library object is created.
        If (document.DocumentParts.Count = 0) Then
            Throw New ObjectClassNotFoundException(My.Resources.RES_ERR_NOPAGEINDOC, document.Name, String.Empty)
        End If

        Dim bfirst As Boolean = True
        Dim oDocument As IDMObjects.Document = Nothing
        ' The array starts with one empty slot. Outside multi-doc mode the main document is saved
        ' only when there is at least one image part; bfirst is False once it is saved.
        Dim aFilePath(0) As String
        Dim iPageIndex As Integer = 0
        Dim oIDMDocuments As New List(Of IDMObjects.Document)
        ' The main document is created and filled with metadata even when there is no image part;
        ' in that case it is never saved or filed.
        AssignDocClassAndProperties(oDocument, document, strDocClassName)

        For Each oDocPart As Galtarix.ImageServices.ConnectorInterface.IBackendDocumentPart In document.DocumentParts
            If (oDocPart.IsImage AndAlso bIsMultiDoc) Then
                If (bfirst) Then
                    SaveDoc(oDocument, oDocPart.SourcePath)
                    bfirst = False
                End If
            Else
                If (oDocPart.IsImage) Then
                    ' Grows the array by one per image, and the first image reuses the initial
                    ' slot, so after two images it holds exactly two paths.
                    ReDim Preserve aFilePath(iPageIndex)
                    aFilePath(iPageIndex) = oDocPart.SourcePath
                    iPageIndex += 1
                Else
                    If Not String.IsNullOrEmpty(oDocPart.SourcePath) Then
                        Dim oAttachmentDocument As IDMObjects.Document = Nothing
                        ' Each attachment gets its own freshly created document with the same
                        ' class and metadata as the main one.
                        AssignDocClassAndProperties(oAttachmentDocument, document, strDocClassName)
                        SaveDoc(oAttachmentDocument, oDocPart.SourcePath)
                        'Save all attachments to a collection of documents.
                        If (oAttachmentDocument IsNot Nothing) Then oIDMDocuments.Add(oAttachmentDocument)
                    End If
                End If
            End If
        Next

        If Not bIsMultiDoc AndAlso iPageIndex > 0 Then
            ' All collected paths go into one SaveDoc call, so the pages keep the part order.
            SaveDoc(oDocument, aFilePath)
            bfirst = False
        End If


        If Not oDocument Is Nothing AndAlso Not bfirst Then
            ' SaveDoc saves with check-out-after-save. This Save and the filing below run on the
            ' main document first, if it has pages, then on each attachment in part order.
            oDocument.Save()
            If Not oFolder Is Nothing Then
                FileInFolder(oFolder, oDocument)
            End If
        End If

        ' Attachments are saved and filed only after the main document, in the order their parts
        ' appeared.
        Dim oAttachment As Document = Nothing
        For Each oAttachment In oIDMDocuments
            oAttachment.Save()
            If (Not oFolder Is Nothing) Then FileInFolder(oFolder, oAttachment)
        Next

    End Sub

#End Region

#Region " Folder Creation ("
    ''' <summary>
    ''' Counts characters of the whole name: 18 passes, 19 fails.
    ''' </summary>
    Private Function VerifyFolderMaxLength(ByVal folderpath As String) As Boolean
        If folderpath.Length > 18 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Rejects the name when it contains any character from the fixed list of codes below; any
    ''' character outside the list passes.
    ''' </summary>
    Private Function IsValidFolderName(ByVal folderpath As String) As Boolean
        Dim bValid As Boolean
        If folderpath.Contains(Chr(33)) OrElse folderpath.Contains(Chr(64)) OrElse folderpath.Contains(Chr(35)) OrElse _
        folderpath.Contains(Chr(36)) OrElse folderpath.Contains(Chr(37)) OrElse folderpath.Contains(Chr(94)) OrElse _
        folderpath.Contains(Chr(38)) OrElse folderpath.Contains(Chr(42)) OrElse folderpath.Contains(Chr(40)) OrElse _
        folderpath.Contains(Chr(41)) OrElse folderpath.Contains(Chr(123)) OrElse folderpath.Contains(Chr(125)) OrElse _
        folderpath.Contains(Chr(91)) OrElse folderpath.Contains(Chr(93)) OrElse folderpath.Contains(Chr(124)) OrElse _
        folderpath.Contains(Chr(92)) OrElse folderpath.Contains(Chr(60)) OrElse folderpath.Contains(Chr(44)) OrElse _
        folderpath.Contains(Chr(62)) OrElse folderpath.Contains(Chr(46)) OrElse folderpath.Contains(Chr(45)) OrElse _
        folderpath.Contains(Chr(63)) OrElse folderpath.Contains(Chr(96)) OrElse folderpath.Contains(Chr(58)) OrElse _
        folderpath.Contains(Chr(34)) OrElse folderpath.Contains(Chr(59)) OrElse folderpath.Contains(Chr(47)) OrElse _
        folderpath.Contains(Chr(39)) OrElse folderpath.Contains(Chr(32)) OrElse folderpath.Contains(Chr(126)) Then
            bValid = False
        Else
            bValid = True
        End If

        Return bValid

    End Function

    ''' <summary>
    ''' Uses the cached folder when its name matches ignoring case. Otherwise it scans active
    ''' folders under the root for a name equal to the upper-cased path, which is a case-sensitive
    ''' match against the stored names that CreateFolder writes upper-cased. A match becomes
    ''' m_oCacheFolder and the result is built from that field, so with the default bWithCache an
    ''' unknown name gives Nothing.
    ''' </summary>
    Private Function FindFolder(folderpath As String, Optional bWithCache As Boolean = True) As IBackendFolder
        ' Search for the folder with path "/folderpath", under the root folder.
        Dim oIDMFolder As IDMObjects.Folder = Nothing

        If bWithCache Then oIDMFolder = Me.GetCacheFolder(folderpath)

        If oIDMFolder Is Nothing Then
            'Find in ImageServices.  Change "/" to "<root folder name here>" if necessary.
            Dim oFolders As ObjectSet = m_oLibrary.FilterFolders("/", IDMObjects.idmFolderStatus.idmFolderStatusActive)
            ' The ObjectSet is indexed from 1 here.
            For i As Integer = 1 To oFolders.Count
                oIDMFolder = CType(oFolders(i), IDMObjects.Folder)
                If folderpath.ToUpper() = oIDMFolder.Name Then
                    'Found
                    m_oCacheFolder = oIDMFolder
                    Exit For
                End If
                ' Non-matching folders are released as they are passed; the match stays referenced
                ' through the cache.
                If Not oIDMFolder Is Nothing Then
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(oIDMFolder)
                    oIDMFolder = Nothing
                End If
            Next
        End If

        FindFolder = Me.RetriveToBackendFolder(m_oCacheFolder)
    End Function

    ''' <summary>
    ''' Same lookup as FindFolder, but returns the IDMObjects folder itself, which filing needs.
    ''' </summary>
    Private Function GetIDMFolder(folderpath As String, Optional bWithCache As Boolean = True) As IDMObjects.Folder
        ' Search for the folder with path "/folderpath", under the root folder.
        Dim oIDMFolder As IDMObjects.Folder = Nothing

        If bWithCache Then oIDMFolder = Me.GetCacheFolder(folderpath)

        If oIDMFolder Is Nothing Then
            'Find in ImageServices
            Dim oFolders As ObjectSet = m_oLibrary.FilterFolders("/", idmFolderStatus.idmFolderStatusActive)
            For i As Integer = 1 To oFolders.Count
                oIDMFolder = CType(oFolders(i), IDMObjects.Folder)
                If folderpath.ToUpper() = oIDMFolder.Name Then
                    'Found
                    m_oCacheFolder = oIDMFolder
                    Exit For
                End If
                If Not oIDMFolder Is Nothing Then
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(oIDMFolder)
                    oIDMFolder = Nothing
                End If
            Next
        End If

        GetIDMFolder = m_oCacheFolder
    End Function

    ''' <summary>
    ''' Creates a new folder object, names it with the upper-cased path, saves it and caches it.
    ''' Errors propagate to GetOrCreateFolder, which reports them as access denied.
    ''' </summary>
    Private Function CreateFolder(folderpath As String) As Galtarix.ImageServices.ConnectorInterface.IBackendFolder
        Dim oIDMFolder As IDMObjects.Folder
        oIDMFolder = CType(m_oLibrary.CreateObject(idmObjectType.idmObjTypeFolder, String.Empty), IDMObjects.Folder)
        oIDMFolder.Name = folderpath.ToUpper()
        oIDMFolder.SaveNew()

        m_oCacheFolder = oIDMFolder

        CreateFolder = RetriveToBackendFolder(m_oCacheFolder)

    End Function

    ''' <summary>
    ''' Copies only the folder name into a new BackendFolder; Nothing in gives Nothing out.
    ''' </summary>
    Private Function RetriveToBackendFolder(oFolder As IDMObjects.Folder) As IBackendFolder
        Dim oIBackend As IBackendFolder = Nothing
        If Not oFolder Is Nothing Then
            oIBackend = New BackendFolder
            oIBackend.Name = oFolder.Name
        End If
        Return oIBackend
    End Function

    ''' <summary>
    ''' Keeps the cache only when its name equals folderpath ignoring case. Otherwise it clears the
    ''' field, so a different name forces a fresh search.
    ''' </summary>
    Private Function GetCacheFolder(folderpath As String) As Folder
        If Not m_oCacheFolder Is Nothing AndAlso Not String.Equals(m_oCacheFolder.Name.ToUpper, folderpath.ToUpper) Then
            m_oCacheFolder = Nothing
        End If
        GetCacheFolder = m_oCacheFolder
    End Function

#End Region

#Region " Create Document from BackendObject of Service "
    ''' <summary>
    ''' Creates a document of the class in oIDMDocument and copies matching metadata into its custom
    ''' properties. The class must appear in the instance-allowed listing. If it appears only in the
    ''' unfiltered listing, DocumentClassAccessDeniedException is raised; if it is in neither,
    ''' ClassNotFoundException is raised.
    ''' </summary>
    Private Sub AssignDocClassAndProperties(ByRef oIDMDocument As Document, oDocument As IBackendDocument, strDocClassValue As String)
        Dim oValue As Object = DBNull.Value
        Dim iChoice As Short

        oIDMDocument = DirectCast(m_oLibrary.CreateObject(idmObjectType.idmObjTypeDocument, strDocClassValue), Document)

        If oIDMDocument Is Nothing Then
            Throw New CreateDocumentException(My.Resources.RES_ERR_QUAVOZADOCFAILEDCREATE, String.Empty, String.Empty)
        End If

        Dim oClass As IDMObjects.ClassDescription = Nothing

        Dim ClassDes As IDMObjects.ClassDescription = Nothing

        'FilterClassAllowsInstance will return classes that was created in Quavoza.
        m_oClasses = m_oLibrary.FilterClassDescriptions(idmObjectType.idmObjTypeDocument, idmLibraryFilterClass.idmFilterClassAllowsInstance)
        For Each ClassDes In m_oClasses
            If ClassDes.Name = strDocClassValue Then
                oClass = ClassDes
                Exit For
            End If
            If Not ClassDes Is Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(ClassDes)
                ClassDes = Nothing
            End If
        Next
        If (oClass Is Nothing) Then
            'FilterClassNone will return classes that was created in Quavoza and it just created in ImageServices. This class might not already exists in Quavoza.
            m_oClasses = m_oLibrary.FilterClassDescriptions(idmObjectType.idmObjTypeDocument, idmLibraryFilterClass.idmFilterClassAll)
            For Each ClassDes In m_oClasses
                If ClassDes.Name = strDocClassValue Then
                    oClass = ClassDes
                    Exit For
                End If
                If Not ClassDes Is Nothing Then
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(ClassDes)
                    ClassDes = Nothing
                End If
            Next

            If (oClass Is Nothing) Then
                Throw New ClassNotFoundException(String.Format(My.Resources.RES_ERR_DocObjectClassNotFound, strDocClassValue), strDocClassValue, String.Empty)
            Else
                Throw New DocumentClassAccessDeniedException(String.Format(My.Resources.RES_ERR_ReleaseInsufficientUserPerms, m_strUserName), strDocClassValue, String.Empty)
            End If

        End If

        Dim oProperties As IDMObjects.PropertyDescriptions = oClass.PropertyDescriptions
        Dim oProperty As IDMObjects.PropertyDescription = Nothing
        Dim oPropClass As Galtarix.ImageServices.ConnectorInterface.IBackendPropertyClass

        Try
            For Each oProperty In oProperties
                ' Only custom properties are filled; other properties are left alone even when
                ' metadata names them.
                If oProperty.GetState(idmPropDescState.idmPropCustom) Then

                    For Each oPropClass In oDocument.MetaData
                        If oPropClass.Name = oProperty.Name Then
                            If oProperty.GetState(idmPropDescState.idmPropRequired) Then
                                ' A required property with an empty metadata value fails the whole
                                ' document; an empty optional value is skipped.
                                If String.IsNullOrEmpty(oPropClass.Value) Then
                                    Throw New MissingRequiredPropertyException(My.Resources.RES_ERR_ReleaseReqDocPropNoValue, oPropClass.Name, String.Empty)
                                End If
                            End If
                        Else
                            Continue For
                        End If
                        If String.IsNullOrEmpty(oPropClass.Value) Then
                            Continue For
                        End If

                        oValue = DBNull.Value
                        ' Types without a case here leave oValue DBNull, so their metadata is
                        ' never written.
                        Select Case (oProperty.TypeID)

                            Case idmTypeID.idmTypeDate
                                Try
                                    ' A number is a day count from 1899-12-30 (OLE Automation
                                    ' date): "41365" is 2013-04-01.
                                    If IsNumeric(oPropClass.Value) Then
                                        Dim convertedDate As Date
                                        ' Converted through Decimal and then Double, because
                                        ' FromOADate takes a Double.
                                        oValue = CDec(oPropClass.Value)
                                        ' The date is written with the short date pattern "d" of
                                        ' the current UI culture and parsed back with it, which
                                        ' keeps the day and drops a time of day.
                                        Dim convertString As Boolean = Date.TryParseExact(Date.FromOADate(CDbl(oValue)).ToString("d", System.Globalization.CultureInfo.CurrentUICulture), "d", System.Globalization.CultureInfo.CurrentUICulture, System.Globalization.DateTimeStyles.None, convertedDate)
                                        If (convertString) Then
                                            oValue = convertedDate
                                        End If
                                    Else
                                        Dim convertedDate As Date
                                        ' CDate reads the text with the current culture.
                                        Dim convertString As Boolean = Date.TryParseExact(CDate(oPropClass.Value).ToString("d", System.Globalization.CultureInfo.CurrentUICulture), "d", System.Globalization.CultureInfo.CurrentUICulture, System.Globalization.DateTimeStyles.None, convertedDate)

                                        If (convertString) Then
                                            oValue = convertedDate
                                        Else
                                            ' A date that does not round-trip through "d" is
                                            ' stored as the current time, not rejected.
                                            oValue = DateTime.Now()
                                        End If
                                    End If

                                Catch ex As Exception
                                    ' Any conversion error, such as text that CDate cannot read,
                                    ' becomes ConversionException naming the property.
                                    Throw New ConversionException(String.Format(My.Resources.RES_ERR_DocPropDataTypeMismatch, oProperty.Name), oProperty.Name, String.Empty)
                                End Try


                            Case idmTypeID.idmTypeDouble
                                Try
                                    ' CDbl reads the text with the current culture's number
                                    ' format.
                                    oValue = CDbl(oPropClass.Value)

                                Catch ex As Exception
                                    Throw New ConversionException(String.Format(My.Resources.RES_ERR_DocPropDataTypeMismatch, oProperty.Name), oProperty.Name, String.Empty)

                                End Try

                            Case idmTypeID.idmTypeString

                                ' Length is counted in characters against the property size: with
                                ' size 10, an 11-character value is rejected.
                                If oPropClass.Value.Length > oProperty.Size Then
                                    Dim exMessage As String = String.Format(My.Resources.RES_ERR_TOOLONGINDEXVALUE, oProperty.Name)
                                    Throw New IndexValueTooLongException(exMessage, oProperty.Name, String.Empty)

                                End If
                                oValue = oPropClass.Value
                            ' Accepts either a choice ID or a choice value. IDs are compared as
                            ' text first, then values, and a match on a value stores that choice's
                            ' ID.
                            Case idmTypeID.idmTypeCharacter
                                Dim bfound As Boolean = False
                                'list 1
                                If oPropClass.Value.Length = 1 Then
                                    For iChoice = 0 To oProperty.Choices.Count - 1
                                        If (oProperty.Choices.Item(iChoice).ID.ToString = oPropClass.Value) Then
                                            ' A one-character value matched by ID is stored as its
                                            ' character code: "5" matching ID 5 stores Asc("5"),
                                            ' which is 53, not 5.
                                            oValue = Asc(oPropClass.Value)
                                            bfound = True
                                            Exit For
                                        End If
                                    Next

                                    If (bfound = False) Then
                                        For iChoice = 0 To oProperty.Choices.Count - 1
                                            If oProperty.Choices.Item(iChoice).Value = oPropClass.Value Then
                                                oValue = oProperty.Choices.Item(iChoice).ID
                                                bfound = True
                                                Exit For
                                            End If
                                        Next

                                    End If
                                Else
                                    'list2
                                    For iChoice = 0 To oProperty.Choices.Count - 1
                                        If (oProperty.Choices.Item(iChoice).ID.ToString = oPropClass.Value) Then
                                            ' A longer value matched by ID is stored as its
                                            ' number: "12" becomes 12.
                                            oValue = CShort(Val(oPropClass.Value))
                                            bfound = True
                                            Exit For
                                        End If
                                    Next

                                    If (bfound = False) Then
                                        For iChoice = 0 To oProperty.Choices.Count - 1
                                            If oProperty.Choices.Item(iChoice).Value = oPropClass.Value Then
                                                oValue = oProperty.Choices.Item(iChoice).ID
                                                bfound = True
                                                Exit For
                                            End If
                                        Next

                                    End If

                                End If

                                ' When no choice matches, oValue stays DBNull and an optional
                                ' property is left unset. A required one is rejected.
                                If (bfound = False) Then
                                    If Not oProperty.GetState(idmPropDescState.idmPropRequired) Then
                                        oValue = DBNull.Value
                                        bfound = True
                                    Else
                                        Throw New BadValueException(String.Format(My.Resources.RES_ERR_DocPropDataTypeMismatch, oProperty.Name), oProperty.Name, String.Empty)
                                    End If

                                End If

                        End Select
                        ' A value is written, and the loop stops at the first metadata entry whose
                        ' name matches. DBNull leaves the property unset.
                        If Not IsDBNull(oValue) AndAlso Not oValue Is Nothing Then
                            ' GetProperty finds the document property by the metadata name, which
                            ' at this point equals the property description's name.
                            Dim prop As IDMObjects.Property = Me.GetProperty(oIDMDocument.Properties, oPropClass.Name)
                            prop.Value = oValue
                            Exit For
                        End If

                    Next

                End If

                ' Each property description is released after use, whether or not it was filled.
                If Not oProperty Is Nothing Then
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(oProperty)
                    oProperty = Nothing
                End If

            Next

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Linear search by exact name; returns Nothing when no property has that name.
    ''' </summary>
    Private Function GetProperty(oProperties As IDMObjects.Properties, strPropertyName As String) As IDMObjects.Property
        Dim oProperty As IDMObjects.Property = Nothing
        For Each oProperty In oProperties
            If oProperty.Name = strPropertyName Then
                Return oProperty
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Saves a new document with the given files, with up to five attempts and no pause between
    ''' them. The permission check sits inside the Try, so a missing add-documents right is also
    ''' retried and finally reported as ReleaseException. After the fifth failure it waits 100 ms
    ''' and throws ReleaseException without the original error.
    ''' </summary>
    Private Sub SaveDoc(ByRef oDocument As IDMObjects.Document, vFilePaths() As String)
        Dim iAttempt As Short = 0
        For iAttempt = 1 To 5
            'This code is added related to find why the CEconnectionException occur when processing multi-doc.
            Try
                If (m_oLibrary.GetState(idmLibraryState.idmLibraryCanAddDocuments) = False) Then
                    Throw New AccessDeniedException(String.Format(My.Resources.RES_ERR_ReleaseInsufficientUserPerms, m_strUserName), String.Empty, String.Empty)
                Else
                    oDocument.SaveNew(vFilePaths, idmSaveNewOptions.idmDocSaveNewKeep)
                    Exit For
                End If

            Catch ex As Exception
                If iAttempt = 5 Then
                    System.Threading.Thread.Sleep(100)
                    Throw New ReleaseException("Failed to create document.", String.Empty, String.Empty)
                End If

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Single-file form that wraps the path in a one-element array.
    ''' </summary>
    Private Sub SaveDoc(ByRef oDocument As IDMObjects.Document, vFilePath As String)
        Dim aFilePath(0) As String
        aFilePath(0) = vFilePath
        SaveDoc(oDocument, aFilePath)
    End Sub

    ''' <summary>
    ''' Resolves the folder by name through GetIDMFolder, which may reuse m_oCacheFolder, and files
    ''' the document in it. It makes up to five attempts with 100 ms between them, and a folder
    ''' without the file-in state counts as a failed attempt. The last error's message is carried
    ''' into ReleaseException.
    ''' </summary>
    Private Sub FileInFolder(oFolder As IBackendFolder, ByRef oDocument As IDMObjects.Document)
        Dim oIDMFolder As IDMObjects.Folder = Me.GetIDMFolder(oFolder.Name)
        If (oIDMFolder Is Nothing) Then
            Throw New ObjectNotFoundException(String.Format(My.Resources.RES_ERR_FOLDERNOTFOUND, oFolder.Name), String.Empty, String.Empty)
        End If

        'Discovered that if the Folder.File function receives an unexpected response, an erromessage will pop-up on session 0.
        'This call is the direct result of the call when checking out the document to give it a name.
        'Occasionally the document taht is checked out is checked out by another thread in the service.
        'This code will attempt to retry the FILE call 5 times before raising an exception.
        For iAttempt As Integer = 1 To 5
            Try
                If oIDMFolder.GetState(idmFolderState.idmFolderCanFileIn) = False Then
                    Throw New FolderAccessDeniedException(String.Format(My.Resources.RES_ERR_FOLDERACCESSDENIED, oFolder.Name), oFolder.Name, String.Empty)
                End If
                oIDMFolder.File(oDocument)
                Exit For
            Catch ex As Exception
                If iAttempt = 5 Then
                    Throw New ReleaseException(ex.Message, String.Empty, String.Empty)
                Else
                    System.Threading.Thread.Sleep(100)
                End If

            End Try
        Next

    End Sub

#End Region

    ''' <summary>
    ''' The setter lets callers change the flag without touching the library session.
    ''' </summary>
    Public Property IsConnected As Boolean Implements Galtarix.ImageServices.ConnectorInterface.IConnector.IsConnected
        Get
            Return m_bIsConnected
        End Get
        Set(ByVal value As Boolean)
            m_bIsConnected = value
        End Set
    End Property


End Class
