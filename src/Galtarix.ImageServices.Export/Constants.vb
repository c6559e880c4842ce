''' <summary>
''' Shared constants for the export setup: tab indexes, login failure kinds, the link length cap,
''' boolean strings and the keys under which settings are kept in the setup's custom properties.
''' DocumentSetup stores the chosen class under CP_DOC_OBJ_CLASS and caps each serialized link at
''' MAX_LINK_LENGTH, and GeneralSetup reads CP_USE_ALTER_CREDENTIALS_DURING_EXPORT.
''' </summary>
Public Module Constants

#Region "Enumerations"
    Public Enum TabPageIndex
        StorageTab
        DocumentTab
        ImageTab
        GeneralTab
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so 0 matches no member; a LoginException built without a failure type
    ''' reports 0.
    ''' </summary>
    Public Enum LoginFailureType
        Unauthorized = 1
        ConnectionTarget = 2
    End Enum
#End Region

    Public Const CURRENT_VERSION As String = "8.0"

    ''' <summary>
    ''' DocumentSetup.Save rejects any serialized DocumentDestination longer than this many
    ''' characters.
    ''' </summary>
    Public Const MAX_LINK_LENGTH As Integer = 254

    Public Const TAP_TRUE As String = "True"
    Public Const TAP_FALSE As String = "False"

#Region "Custom Properties"

    Public Const CP_DOC_OBJ_CLASS As String = "DOC_DOC_CLASS"
    Public Const CP_FOLDER_OBJ_CLASS As String = "FOLDER_DOC_CLASS"
    Public Const CP_FOLDER As String = "1"
    Public Const CP_CURRENT_VERSION As String = "CURRENT_SCRIPT__VERSION"
    Public Const CP_ALLOW_LOGIN As String = "Allow_Login"
    Public Const CP_DOMAIN As String = "Domain"
    Public Const CP_RELEASE_TO_FOLDER As String = "Release_To_Folder"
    Public Const CP_IMAGE_TYPE As String = "Image_Type"
    Public Const CP_ACTIONEVENT_DIRTY As String = "ActionEvent_Dirty"
    Public Const CP_USER_UPGRADED As String = "USER_UPGRADED"

    Public Const CP_RUNTIME_USERNAME As String = "Runtime_Username"
    Public Const CP_RUNTIME_PASSWORD As String = "Runtime_Password"
    Public Const CP_USE_ALTER_CREDENTIALS_DURING_EXPORT As String = "Use_Alter_Credentials_During_Export"

#End Region

#Region "String Constants"
    Public Const STR_BACKSLASH As String = "\"
    Public Const STR_PERIOD As String = "."
#End Region

End Module
