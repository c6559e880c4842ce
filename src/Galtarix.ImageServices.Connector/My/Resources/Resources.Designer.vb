Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Galtarix.ImageServices.Connector.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property RES_ERR_BLANKFOLDERNAME() As String
            Get
                Return ResourceManager.GetString("RES_ERR_BLANKFOLDERNAME", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_DocObjectClassNotFound() As String
            Get
                Return ResourceManager.GetString("RES_ERR_DocObjectClassNotFound", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_DocPropDataTypeMismatch() As String
            Get
                Return ResourceManager.GetString("RES_ERR_DocPropDataTypeMismatch", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_EMPTYREQUIREDFIELD() As String
            Get
                Return ResourceManager.GetString("RES_ERR_EMPTYREQUIREDFIELD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_QUAVOZADOCFAILEDCREATE() As String
            Get
                Return ResourceManager.GetString("RES_ERR_QUAVOZADOCFAILEDCREATE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_QUAVOZALOGINFAILED() As String
            Get
                Return ResourceManager.GetString("RES_ERR_QUAVOZALOGINFAILED", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_QUAVOZALOGINFAILED1() As String
            Get
                Return ResourceManager.GetString("RES_ERR_QUAVOZALOGINFAILED1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_FOLDERACCESSDENIED() As String
            Get
                Return ResourceManager.GetString("RES_ERR_FOLDERACCESSDENIED", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_FOLDERINVALIDCHAR1() As String
            Get
                Return ResourceManager.GetString("RES_ERR_FOLDERINVALIDCHAR1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_FOLDERINVALIDCHAR2() As String
            Get
                Return ResourceManager.GetString("RES_ERR_FOLDERINVALIDCHAR2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_FOLDERNAMETOOLONG() As String
            Get
                Return ResourceManager.GetString("RES_ERR_FOLDERNAMETOOLONG", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_FOLDERNOTFOUND() As String
            Get
                Return ResourceManager.GetString("RES_ERR_FOLDERNOTFOUND", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_INVALIDUSERPASSWORD() As String
            Get
                Return ResourceManager.GetString("RES_ERR_INVALIDUSERPASSWORD", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_NOPAGEINDOC() As String
            Get
                Return ResourceManager.GetString("RES_ERR_NOPAGEINDOC", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_OBJECTCLASSNOTFOUND() As String
            Get
                Return ResourceManager.GetString("RES_ERR_OBJECTCLASSNOTFOUND", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_OtherISServerKeeping() As String
            Get
                Return ResourceManager.GetString("RES_ERR_OtherISServerKeeping", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_OtherSessionKeeping() As String
            Get
                Return ResourceManager.GetString("RES_ERR_OtherSessionKeeping", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_ReleaseInsufficientUserPerms() As String
            Get
                Return ResourceManager.GetString("RES_ERR_ReleaseInsufficientUserPerms", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_ReleaseReqDocPropNoValue() As String
            Get
                Return ResourceManager.GetString("RES_ERR_ReleaseReqDocPropNoValue", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property RES_ERR_TOOLONGINDEXVALUE() As String
            Get
                Return ResourceManager.GetString("RES_ERR_TOOLONGINDEXVALUE", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Resources() As String
            Get
                Return ResourceManager.GetString("Resources", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
