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
    End Module
End Namespace
