Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Galtarix.ImageServices.Export.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up the localized string for a document class that was not found.
        '''</summary>
        Friend ReadOnly Property DocObjectClassNotFound() As String
            Get
                Return ResourceManager.GetString("DocObjectClassNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up the localized string for a folder that could not be created.
        '''</summary>
        Friend ReadOnly Property CreateFolderFailed() As String
            Get
                Return ResourceManager.GetString("CreateFolderFailed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up the localized string for a missing document property.
        '''</summary>
        Friend ReadOnly Property DocPropMissing() As String
            Get
                Return ResourceManager.GetString("DocPropMissing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up the localized string for insufficient folder permissions of a user.
        '''</summary>
        Friend ReadOnly Property FolderInsufficientUserPerms() As String
            Get
                Return ResourceManager.GetString("FolderInsufficientUserPerms", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up the localized string for a PDF file that was not found.
        '''</summary>
        Friend ReadOnly Property GaltarixPdfFileNotFound() As String
            Get
                Return ResourceManager.GetString("GaltarixPdfFileNotFound", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No pages are selected for release to the Galtarix TotalAgility.
        '''</summary>
        Friend ReadOnly Property NoPagesToRelease() As String
            Get
                Return ResourceManager.GetString("NoPagesToRelease", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up the localized string for an invalid user name or password.
        '''</summary>
        Friend ReadOnly Property RES_ERR_INVALIDUSERPASSWORD() As String
            Get
                Return ResourceManager.GetString("RES_ERR_INVALIDUSERPASSWORD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The Galtarix TotalAgility service is unable to log in because the system is running in Service mode and the Galtarix TotalAgility system credentials are incorrect..
        '''</summary>
        Friend ReadOnly Property UnableToLoginServiceMode() As String
            Get
                Return ResourceManager.GetString("UnableToLoginServiceMode", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to and more....
        '''</summary>
        Friend ReadOnly Property AndMore() As String
            Get
                Return ResourceManager.GetString("AndMore", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The export settings have changed. Do you want to save the changes?.
        '''</summary>
        Friend ReadOnly Property CancelSave() As String
            Get
                Return ResourceManager.GetString("CancelSave", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Changing the document class removes the current property mappings. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property ChangeDocumentClass() As String
            Get
                Return ResourceManager.GetString("ChangeDocumentClass", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to You selected a different library. The current settings and links will be removed. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property ChangeLibrary() As String
            Get
                Return ResourceManager.GetString("ChangeLibrary", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Galtarix.
        '''</summary>
        Friend ReadOnly Property COMPANY_NAME() As String
            Get
                Return ResourceManager.GetString("COMPANY_NAME", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The document property name "{0}" is too long. Shorten it to {1} characters or fewer..
        '''</summary>
        Friend ReadOnly Property FieldTooLong() As String
            Get
                Return ResourceManager.GetString("FieldTooLong", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The document property name "{0}" is too long to be saved..
        '''</summary>
        Friend ReadOnly Property FieldTooLongCantFix() As String
            Get
                Return ResourceManager.GetString("FieldTooLongCantFix", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Enter a folder name, or clear the Export to folder option..
        '''</summary>
        Friend ReadOnly Property FolderNameInvalid() As String
            Get
                Return ResourceManager.GetString("FolderNameInvalid", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Galtarix PDF.
        '''</summary>
        Friend ReadOnly Property GaltarixPDF() As String
            Get
                Return ResourceManager.GetString("GaltarixPDF", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The export working folder is not valid. Select an existing folder..
        '''</summary>
        Friend ReadOnly Property InvalidExportWorkingFolder() As String
            Get
                Return ResourceManager.GetString("InvalidExportWorkingFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The path "{0}" is not valid..
        '''</summary>
        Friend ReadOnly Property InvalidPath() As String
            Get
                Return ResourceManager.GetString("InvalidPath", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to JPG - JPEG Compression.
        '''</summary>
        Friend ReadOnly Property JPGJPEGCompression() As String
            Get
                Return ResourceManager.GetString("JPGJPEGCompression", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Loading the export setup, please wait....
        '''</summary>
        Friend ReadOnly Property LoadingReleaseSetupPleaseWait() As String
            Get
                Return ResourceManager.GetString("LoadingReleaseSetupPleaseWait", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to You are logging in as a different user. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property LoggingDiffUser() As String
            Get
                Return ResourceManager.GetString("LoggingDiffUser", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Select an image format on the Image Settings tab..
        '''</summary>
        Friend ReadOnly Property MissingImageType() As String
            Get
                Return ResourceManager.GetString("MissingImageType", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Multipage TIFF - CCITT Group 3.
        '''</summary>
        Friend ReadOnly Property MultipageTiffG3() As String
            Get
                Return ResourceManager.GetString("MultipageTiffG3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Multipage TIFF - CCITT Group 3/2D.
        '''</summary>
        Friend ReadOnly Property MultipageTiffG32D() As String
            Get
                Return ResourceManager.GetString("MultipageTiffG32D", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Multipage TIFF - CCITT Group 4.
        '''</summary>
        Friend ReadOnly Property MultipageTiffG4() As String
            Get
                Return ResourceManager.GetString("MultipageTiffG4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Multipage TIFF - JPEG Compression.
        '''</summary>
        Friend ReadOnly Property MultipageTiffJPEG() As String
            Get
                Return ResourceManager.GetString("MultipageTiffJPEG", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Multipage TIFF - Uncompressed.
        '''</summary>
        Friend ReadOnly Property MultipageTiffUncompressed() As String
            Get
                Return ResourceManager.GetString("MultipageTiffUncompressed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to PCX - PackBytes.
        '''</summary>
        Friend ReadOnly Property PCXPackBytes() As String
            Get
                Return ResourceManager.GetString("PCXPackBytes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Galtarix Image Services Export.
        '''</summary>
        Friend ReadOnly Property ReleaseScriptName() As String
            Get
                Return ResourceManager.GetString("ReleaseScriptName", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to An export working folder is required..
        '''</summary>
        Friend ReadOnly Property ReleaseWorkingRequired() As String
            Get
                Return ResourceManager.GetString("ReleaseWorkingRequired", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to A required document property has no value. Map a value to every property marked with *..
        '''</summary>
        Friend ReadOnly Property RequiredColumnMissing() As String
            Get
                Return ResourceManager.GetString("RequiredColumnMissing", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Do you want to save the settings anyway?.
        '''</summary>
        Friend ReadOnly Property ResMsgAskSaveSetting() As String
            Get
                Return ResourceManager.GetString("ResMsgAskSaveSetting", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The following batch fields are not being used:.
        '''</summary>
        Friend ReadOnly Property ResMsgBatchFieldNotBeingUsed() As String
            Get
                Return ResourceManager.GetString("ResMsgBatchFieldNotBeingUsed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The following index fields are not being used:.
        '''</summary>
        Friend ReadOnly Property ResMsgIndexFieldNotBeingUsed() As String
            Get
                Return ResourceManager.GetString("ResMsgIndexFieldNotBeingUsed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Select the export working folder..
        '''</summary>
        Friend ReadOnly Property SelectReleaseWorkingFolder() As String
            Get
                Return ResourceManager.GetString("SelectReleaseWorkingFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TIFF - CCITT Group 3.
        '''</summary>
        Friend ReadOnly Property TiffG3() As String
            Get
                Return ResourceManager.GetString("TiffG3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TIFF - CCITT Group 3/2D.
        '''</summary>
        Friend ReadOnly Property TiffG32D() As String
            Get
                Return ResourceManager.GetString("TiffG32D", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TIFF - CCITT Group 4.
        '''</summary>
        Friend ReadOnly Property TiffG4() As String
            Get
                Return ResourceManager.GetString("TiffG4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TIFF - JPEG Compression.
        '''</summary>
        Friend ReadOnly Property TiffJPEGCompression() As String
            Get
                Return ResourceManager.GetString("TiffJPEGCompression", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to TIFF - Uncompressed.
        '''</summary>
        Friend ReadOnly Property TiffUncompressed() As String
            Get
                Return ResourceManager.GetString("TiffUncompressed", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Documents will no longer be exported to the folder. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property UncheckExportToFolder() As String
            Get
                Return ResourceManager.GetString("UncheckExportToFolder", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to An unexpected error occurred..
        '''</summary>
        Friend ReadOnly Property UnhandledExceptionWarning() As String
            Get
                Return ResourceManager.GetString("UnhandledExceptionWarning", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The folder "{0}" does not exist. Do you want to create it?.
        '''</summary>
        Friend ReadOnly Property WantToCreateDirectory() As String
            Get
                Return ResourceManager.GetString("WantToCreateDirectory", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
