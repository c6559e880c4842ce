' Holds the export connector's login settings (user name, password, domain and whether to prompt
' at release). It loads them from whichever setup data or release data it was built with, but
' writes them back only to setup data. LoadLoginInformation fills the fields, decrypting user name
' and password through the crypto helper and reading domain and prompt flag from custom
' properties. SetLoginInformation replaces the fields and connects through the shared connector
' instance, and SaveLoginInformation encrypts and stores them. IsDirty becomes true only when a
' new value differs from the stored one, never on load.
Imports System.Threading
Imports Galtarix.ImageServices.ConnectorInterface
Imports Galtarix.ImageServices.Connector

Imports Galtarix.TAPCommon.TAPLib
Imports Galtarix.TAPCommon.TAPEncryption

Public Class Login
    Private m_strUsername As String
    Private m_strPassword As String
    Private m_strDomain As String
    Private m_bLoginPromptAtRelease As Boolean
    Private m_oConnection As IConnector
    ''' <summary>
    ''' Set by SetLoginInformation and the LoginPromptAtRelease setter on a real change; loading
    ''' never sets it and nothing here clears it.
    ''' </summary>
    Private m_bIsDirty As Boolean
    ''' <summary>
    ''' Only one of these two is set, depending on the constructor used; LoadLoginInformation
    ''' prefers setup data when it is present.
    ''' </summary>
    Private m_oSetupData As IReleaseSetupDataNet
    Private m_oReleaseData As IReleaseDataNet
    Private m_oCrypto As AscentDataCrypto

    Friend Sub New(ByVal setupData As IReleaseSetupDataNet)
        m_oCrypto = New AscentDataCrypto(setupData)
        ' Both constructors take the shared connector from GetInstance. RetryConnect may replace
        ' it with a fresh instance, so callers should read it through Connector rather than keep
        ' their own reference.
        m_oConnection = Galtarix.ImageServices.Connector.Connector.GetInstance()
        m_oSetupData = setupData
    End Sub

    Friend Sub New(ByVal releaseData As IReleaseDataNet)
        m_oCrypto = New AscentDataCrypto(releaseData)
        m_oConnection = Galtarix.ImageServices.Connector.Connector.GetInstance()
        m_oReleaseData = releaseData
    End Sub

    Friend ReadOnly Property Connector() As IConnector
        Get
            Return m_oConnection
        End Get
    End Property

    Friend ReadOnly Property IsDirty() As Boolean
        Get
            Return m_bIsDirty
        End Get
    End Property

    Friend ReadOnly Property Username() As String
        Get
            Return m_strUsername
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string for a null or empty user name instead of passing it to the
    ''' decryptor.
    ''' </summary>
    Friend Function DecryptUsername() As String
        If String.IsNullOrEmpty(m_strUsername) Then
            Return String.Empty
        Else
            Return m_oCrypto.Decrypt(m_strUsername)
        End If
    End Function

    Friend ReadOnly Property Password() As String
        Get
            Return m_strPassword
        End Get
    End Property

    Friend ReadOnly Property Domain() As String
        Get
            Return m_strDomain
        End Get
    End Property

    Friend Property LoginPromptAtRelease() As Boolean
        Get
            Return m_bLoginPromptAtRelease
        End Get

        Set(ByVal Value As Boolean)
            ' Assigning the current value leaves IsDirty untouched, so re-applying an unchanged
            ' checkbox state does not mark the settings as changed.
            If Value <> m_bLoginPromptAtRelease Then
                m_bIsDirty = True
                m_bLoginPromptAtRelease = Value
            End If
        End Set

    End Property

    Public Function GetDomainList() As List(Of String)
        Return m_oConnection.GetDomainList()
    End Function

    ''' <summary>
    ''' All three arguments must be non-null because Equals is called on them. The fields and
    ''' IsDirty are updated before connecting, so if every connection attempt fails the new values
    ''' stay stored and the exception reaches the caller unchanged.
    ''' </summary>
    Friend Sub SetLoginInformation(ByVal username As String, ByVal password As String, ByVal domain As String)
        Dim bConnected As Boolean

        If Not (username.Equals(m_strUsername)) Then
            m_strUsername = username
            m_bIsDirty = True
        End If

        If Not (password.Equals(m_strPassword)) Then
            m_strPassword = password
            m_bIsDirty = True
        End If

        If Not (domain.Equals(m_strDomain)) Then
            m_strDomain = domain
            m_bIsDirty = True
        End If

        Try

            bConnected = RetryConnect(username, password, domain, False)

            Debug.Assert(m_oConnection IsNot Nothing, _
                "Connection is nothing, cause of object reference not set.")

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Tries Connect up to five times. After each of the first four failures it waits 200 ms,
    ''' disposes the shared connector and fetches a new instance, so the next attempt runs on a
    ''' fresh connection. A failure on the fifth attempt is rethrown. For example, two failures
    ''' followed by a success cost about 400 ms of sleeping and return Connect's result.
    ''' </summary>
    Private Function RetryConnect(ByVal strUsername As String, ByVal strPassword As String, _
        ByVal strDomain As String, ByVal isReleaseTime As Boolean) As Boolean
        Dim iCnt As Short = 0

        For iCnt = 1 To 5
            Try
                Return m_oConnection.Connect(strUsername, strPassword, strDomain, isReleaseTime)
            Catch ex As Exception
                If (iCnt < 5) Then
                    Thread.Sleep(200)
                    Galtarix.ImageServices.Connector.Connector.DisposeInstance(False) ' Set the flag value with false to create new instance in the next step
                    m_oConnection = Galtarix.ImageServices.Connector.Connector.GetInstance()
                Else
                    Throw
                End If
            End Try
        Next
        Return False
    End Function

    Public Sub LoadLoginInformation()
        Dim customProps As CustomPropertiesAdapter

        ' Setup data takes precedence; without it, the release data supplies the stored, encrypted
        ' credentials.
        If m_oSetupData Is Nothing Then
            customProps = m_oReleaseData.CustomProperties
            m_strUsername = IIf(Not (m_oCrypto Is Nothing), _
                m_oCrypto.Decrypt(m_oReleaseData.UserName), m_oReleaseData.UserName)
            m_strPassword = IIf(Not (m_oCrypto Is Nothing), _
                m_oCrypto.Decrypt(m_oReleaseData.Password), m_oReleaseData.Password)
        Else
            customProps = m_oSetupData.CustomProperties
            m_strUsername = IIf(Not (m_oCrypto Is Nothing), _
                m_oCrypto.Decrypt(m_oSetupData.UserName), m_oSetupData.UserName)

            m_strPassword = IIf(Not (m_oCrypto Is Nothing), _
            m_oCrypto.Decrypt(m_oSetupData.Password), m_oSetupData.Password)
        End If

        m_strDomain = CustomPropsUtil.ReadCustomProperty(customProps, Constants.CP_DOMAIN)
        ' The prompt flag is true only when the stored property equals TAP_TRUE exactly; a missing
        ' or any other value reads as false.
        m_bLoginPromptAtRelease = (CustomPropsUtil.ReadCustomProperty(customProps, Constants.CP_ALLOW_LOGIN) = Constants.TAP_TRUE)
    End Sub


    ''' <summary>
    ''' Writes to setup data, so it applies to an instance built with the setup constructor. Any
    ''' exception, including one from encryption, is logged and not rethrown, so the caller gets no
    ''' signal that the save failed.
    ''' </summary>
    Public Sub SaveLoginInformation()
        Try
            m_oSetupData.UserName = IIf(Not (m_oCrypto Is Nothing), _
                m_oCrypto.Encrypt(Username), Username)

            m_oSetupData.Password = IIf(Not (m_oCrypto Is Nothing), _
                m_oCrypto.Encrypt(Password), Password)
            CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_DOMAIN, Domain)
            If (LoginPromptAtRelease) Then
                CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_ALLOW_LOGIN, Constants.TAP_TRUE)
            Else
                CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_ALLOW_LOGIN, Constants.TAP_FALSE)
            End If
            ' Runs last, after both encrypted credentials and both custom properties have been
            ' written.
            m_oCrypto.SaveObjectID()


        Catch ex As Exception
            Logger.Log(ex.Message, True, Logger.TraceLevel.Error)
        End Try
    End Sub
End Class
