/*
 * Exposes a native COM library object to managed code: creating the class with new asks COM for
 * the object registered under the class GUID. Each extern member has no managed body, and the
 * runtime forwards the call to that object, matched to its methods by dispatch id. Object
 * parameters marked Struct travel as COM VARIANTs, so optional ones that are left out arrive as
 * missing values. Several members come in pairs: a hidden one whose name starts with an
 * underscore, and a visible one with extra parameters under a higher dispatch id. The lookups
 * return further COM wrappers such as GenericObject and ObjectSet.
 */
namespace IDMObjects {
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    
    
    /// <summary>
    ///The class wraps the native COM component
    ///</summary>
    [ComImport()]
    [Guid("084465E1-6172-11CF-A993-0020AFC549EF")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class LibraryClass : IFnCatalogDual, Library {
        /// <summary>
        /// Classes is an optional VARIANT that may be left out. The result arrives as an interface
        /// pointer wrapped as PropertyDescriptions.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(50)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern PropertyDescriptions FilterPropertyDescriptions([In] idmObjectType ObjType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Classes);
        
        /// <summary>
        /// Hidden from type-library browsers. FilterClassDescriptions at dispatch id 75 takes the
        /// same object type plus an Options flag that defaults to idmFilterClassAll.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(51)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet _FilterClassDescriptions([In] idmObjectType ObjType);
        
        /// <summary>
        /// Takes at most one option, where GetObject at dispatch id 76 adds OptionEx1 and
        /// OptionEx2. ObjIdent is a VARIANT, so any value that marshals to a VARIANT can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(52)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GenericObject _GetObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ObjIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        
        /// <summary>
        /// Hidden counterpart of CreateObject at dispatch id 73, which takes the same first three
        /// parameters plus OptionEx1 and OptionEx2.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(53)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GenericObject _CreateObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ClassIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        
        /// <summary>
        /// Username, Password and Group are optional VARIANTs and may each be omitted. Options
        /// defaults to idmLogonOptNoUI, so a call that names no option sends that value. The bool
        /// returned is the component's result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(54)]
        public virtual extern bool Logon([In, Optional, MarshalAs(UnmanagedType.Struct)] object Username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Group, [In] idmLibraryLogon Options = idmLibraryLogon.idmLogonOptNoUI);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(55)]
        public virtual extern void Logoff();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(56)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object varPropID);
        
        /// <summary>
        /// GetState, Refresh and Supports each take one enum selector and return the component's
        /// bool answer for that selector.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(57)]
        public virtual extern bool GetState([In] idmLibraryState Option);
        
        /// <summary>
        /// Called with no argument, this sends idmLibraryRefreshAll.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(58)]
        public virtual extern bool Refresh(idmLibraryRefresh Option = idmLibraryRefresh.idmLibraryRefreshAll);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(59)]
        public virtual extern bool Supports([In] idmLibrarySupports Option);
        
        /// <summary>
        /// Hidden. ChangePassword at dispatch id 69 has the same three leading parameters plus an
        /// optional Username VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(60)]
        public virtual extern void _ChangePassword([In, MarshalAs(UnmanagedType.BStr)] string OldPassword, [In, MarshalAs(UnmanagedType.BStr)] string NewPassword, [In] idmPasswordOptions Options);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(61)]
        public virtual extern void Save();
        
        /// <summary>
        /// Hidden and takes no parameters. ShowPropertiesDialog at dispatch id 70 adds a tab
        /// selector that defaults to idmTabSelectAll.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(62)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern idmDialogExit _ShowPropertiesDialog();
        
        /// <summary>
        /// PlugInKey defaults to the empty string. DoCommand at dispatch id 71 declares the same
        /// default through DefaultParameterValue and adds an optional ObjectSet VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(63)]
        public virtual extern void _DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, MarshalAs(UnmanagedType.BStr)] string PlugInKey = "");
        
        /// <summary>
        /// The VARIANT comes back boxed as object, so callers must cast it to the type they expect.
        /// SetPreference sends its Val the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(64)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetPreference([In] idmLibraryPreference Option);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(65)]
        public virtual extern void SetPreference([In] idmLibraryPreference Option, [In, MarshalAs(UnmanagedType.Struct)] object Val);
        
        /// <summary>
        /// Prefix is sent as a BSTR and defaults to the empty string when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(66)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet FilterQueueWorkspaces([MarshalAs(UnmanagedType.BStr)] string Prefix = "");
        
        /// <summary>
        /// Both Path and the result are BSTRs. Path defaults to the empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(67)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CreateShortcut([In, MarshalAs(UnmanagedType.BStr)] string Path = "");
        
        /// <summary>
        /// Not marked hidden despite the underscore, and idmPEOption defaults to idmLibraryPEAll.
        /// FilterUnPublishedElements at dispatch id 74 uses the same default through
        /// DefaultParameterValue and adds an optional varRendEngID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(68)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet _FilterPublishedElements([In] idmLibraryPublishedElement idmPEOption = idmLibraryPublishedElement.idmLibraryPEAll);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(69)]
        public virtual extern void ChangePassword([In, MarshalAs(UnmanagedType.BStr)] string OldPassword, [In, MarshalAs(UnmanagedType.BStr)] string NewPassword, [In] idmPasswordOptions Options, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Username);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(70)]
        public virtual extern idmDialogExit ShowPropertiesDialog(idmTabSelect TabSel = idmTabSelect.idmTabSelectAll);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(71)]
        public virtual extern void DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string PlugInKey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ObjectSet);
        
        /// <summary>
        /// ClassIdent and all three options are VARIANTs. Option, OptionEx1 and OptionEx2 may be
        /// left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(73)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GenericObject CreateObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ClassIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx1, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx2);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(74)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet FilterUnPublishedElements([In, Optional, DefaultParameterValue(idmLibraryPublishedElement.idmLibraryPEAll)] idmLibraryPublishedElement idmPEOption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object varRendEngID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(75)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet FilterClassDescriptions([In] idmObjectType ObjType, [In] idmLibraryFilterClass Options = idmLibraryFilterClass.idmFilterClassAll);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(76)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GenericObject GetObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ObjIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx1, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx2);
        
        /// <summary>
        /// FolderSpecification is a VARIANT, so its form is whatever the component accepts. Option
        /// defaults to idmFolderStatusBoth.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(78)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet FilterFolders([In, MarshalAs(UnmanagedType.Struct)] object FolderSpecification, [In] idmFolderStatus Option = idmFolderStatus.idmFolderStatusBoth);
        
        /// <summary>
        /// The result comes back through the out VARIANT pPathList rather than a return value, so
        /// the caller reads and casts pPathList after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(80)]
        public virtual extern void GetDocPathByID([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ID, [MarshalAs(UnmanagedType.Struct)] out object pPathList, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(81)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GenericObject GetDocObjByPath([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.BStr)] string Path, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        
        /// <summary>
        /// Same parameters and the same idmLogonOptNoUI default as Logon, but dispatched to id 83.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(83)]
        public virtual extern bool LogonEx([In, Optional, MarshalAs(UnmanagedType.Struct)] object Username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Group, [In] idmLibraryLogon Options = idmLibraryLogon.idmLogonOptNoUI);
        
        /// <summary>
        /// The document and the version are both identified by strings sent as BSTRs.
        /// VersionDeleteOption defaults to idmVersionDeleteDefault.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(84)]
        public virtual extern void VersionDelete([In, MarshalAs(UnmanagedType.BStr)] string bstrDocObj, [In, MarshalAs(UnmanagedType.BStr)] string bstrVerId, [In] idmVersionDeleteOption VersionDeleteOption = idmVersionDeleteOption.idmVersionDeleteDefault);
        
        /// <summary>
        /// Name, ActiveUser and SystemType are read-only properties. Their ids sit below the 50 to 84
        /// used by the methods above.
        /// </summary>
        [DispId(1)]
        public virtual extern string Name {
            // The runtime implements this getter, so every read makes a COM call and converts the
            // returned BSTR to a managed string.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        [DispId(2)]
        public virtual extern User ActiveUser {
            // Every read calls the component and wraps the returned interface pointer as User.
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(2)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        [DispId(3)]
        public virtual extern idmSysTypeOptions SystemType {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(3)]
            get;
        }
    }
}
