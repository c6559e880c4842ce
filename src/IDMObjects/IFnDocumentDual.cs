/*
 * Declares the managed binding to a COM document object's dual interface, adding document
 * operations to the members inherited from IFnGenericObject. Every member is an InternalCall on a
 * ComImport interface, so nothing runs in managed code: early-bound calls go through the vtable
 * slot given by declaration position, and late-bound callers reach the same members by DispId.
 * Arguments cross as BSTRs, VARIANTs, enums and interface pointers, and returned interfaces come
 * back wrapped as runtime callable wrappers. No member uses PreserveSig, so a failing HRESULT from
 * any call surfaces as an exception. The DispIds have gaps and do not follow slot order, so the
 * two numbering schemes must not be confused.
 */
namespace IDMObjects {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Flags 4176 = 4096 dispatchable + 64 dual + 16 hidden, so type-library browsers hide this
    /// interface. The vtable follows declaration order, including the hidden members, so none may
    /// be removed or moved.
    /// </summary>
    [ComImport()]
    [Guid("548CDFFE-A919-11D3-8927-00104BCAD342")]
    [TypeLibType(((short)(4176)))]
    public interface IFnDocumentDual : IFnGenericObject {
        
        /// <summary>
        /// AnnoClass is marshaled as a VARIANT, so its accepted type is set by the COM object, not
        /// by this signature. PageNumber has no default and must always be supplied.
        /// </summary>
        [DispId(30)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        Annotation CreateAnnotation([In()] int PageNumber, [In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object AnnoClass);
        
        /// <summary>
        /// Path goes as a BSTR. When StartPage is omitted, the C# caller passes Type.Missing, which
        /// is sent as a parameter-not-found VARIANT rather than as zero or null.
        /// </summary>
        [DispId(31)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CreateReferenceFile([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object StartPage);
        
        [DispId(32)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Delete();
        
        /// <summary>
        /// The three optional parameters are omitted in different ways: PageNumber becomes 0,
        /// AlternateCache becomes an empty BSTR, and Options, having no default value, becomes a
        /// missing VARIANT. The returned BSTR is copied into a managed string and freed by the
        /// marshaler.
        /// </summary>
        [DispId(34)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCachedFile([In()] [Optional()] [DefaultParameterValue(0)] int PageNumber, [In()] [Optional()] [DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string AlternateCache, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Options);
        
        /// <summary>
        /// propID is a VARIANT, so a caller may pass a number, a string or another value type, as
        /// far as the COM object accepts it.
        /// </summary>
        [DispId(35)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        Property GetExtendedProperty([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object propID);
        
        /// <summary>
        /// Takes the same int page number as CreateAnnotation and returns the page's annotations as
        /// an ObjectSet, not as a typed list.
        /// </summary>
        [DispId(36)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ObjectSet GetPageAnnotations([In()] int PageNumber);
        
        /// <summary>
        /// The bool result is marshaled from a VARIANT_BOOL, the default for bool in COM interface
        /// methods.
        /// </summary>
        [DispId(37)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetState([In()] idmDocState Option);
        
        /// <summary>
        /// LaunchOption lacks [In], unlike most parameters, but as a by-value enum it still only
        /// flows into the call. When it is omitted, idmDocLaunchIDMViewer is sent.
        /// </summary>
        [DispId(38)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Launch([Optional()] [DefaultParameterValue(idmDocLaunchOption.idmDocLaunchIDMViewer)] idmDocLaunchOption LaunchOption);
        
        /// <summary>
        /// PrinterType defaults to idmPrintNative. An omitted PageRange goes as a missing VARIANT.
        /// The meaning of the int result is defined by the COM object.
        /// </summary>
        [DispId(39)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int DoPrint([In()] [Optional()] [DefaultParameterValue(idmPrinterType.idmPrintNative)] idmPrinterType PrinterType, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object PageRange);
        
        /// <summary>
        /// Both arguments are optional VARIANTs, so Route() with no arguments sends two missing
        /// VARIANTs.
        /// </summary>
        [DispId(40)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Route([In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object StartPage, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Options);
        
        [DispId(41)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Save();
        
        /// <summary>
        /// Files and SaveNewOptions are VARIANTs, so a managed array passed here is marshaled as a
        /// SAFEARRAY. Omitted arguments go as missing VARIANTs.
        /// </summary>
        [DispId(42)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SaveNew([In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Files, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object SaveNewOptions);
        
        /// <summary>
        /// Eight optional VARIANTs precede Options, so named arguments let a caller set only, for
        /// example, To and Subject, while each other omitted VARIANT goes as missing. Options is
        /// the only enum here and defaults to idmSendNoUI.
        /// </summary>
        [DispId(43)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Send([In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Username, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Password, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object To, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object CC, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object BlindCC, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Subject, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Body, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object PageRange, [Optional()] [DefaultParameterValue(idmSendOptions.idmSendNoUI)] idmSendOptions Options);
        
        /// <summary>
        /// TypeLibFunc 64 marks this member hidden. It keeps its vtable slot, so it cannot be
        /// dropped, even though ShowPropertiesDialog (DispId 54) exposes the same action with a tab
        /// argument.
        /// </summary>
        [DispId(44)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        idmDialogExit _ShowPropertiesDialog();
        
        /// <summary>
        /// When Option is omitted, idmRefreshAll is sent.
        /// </summary>
        [DispId(46)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Refresh([Optional()] [DefaultParameterValue(idmDocRefreshOptions.idmRefreshAll)] idmDocRefreshOptions Option);
        
        /// <summary>
        /// Hidden (TypeLibFunc 64), but it must stay in place so DoCommand's later slot does not
        /// shift. PlugInKey defaults to the empty string.
        /// </summary>
        [DispId(47)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        void _DoCommand([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Verb, [In()] [Optional()] [DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string PlugInKey);
        
        /// <summary>
        /// Path defaults to an empty BSTR. The string result is the BSTR the COM object returns.
        /// </summary>
        [DispId(48)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CreateShortcut([In()] [Optional()] [DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path);
        
        /// <summary>
        /// IDispatchConstant makes an omitted PublishElement arrive as a null IDispatch rather than
        /// a missing VARIANT. A supplied object is sent through its IDispatch interface.
        /// </summary>
        [DispId(49)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        PublishRequest CreatePublishRequest([In()] [Optional()] [DefaultParameterValue(idmDocPROption.idmDocPRNew)] idmDocPROption Option, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] [System.Runtime.CompilerServices.IDispatchConstant()] object PublishElement);
        
        /// <summary>
        /// When idmPEOption is omitted, idmDocPECurVers is sent.
        /// </summary>
        [DispId(50)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ObjectSet FilterPublishedElements([In()] [Optional()] [DefaultParameterValue(idmDocFilterPE.idmDocPECurVers)] idmDocFilterPE idmPEOption);
        
        /// <summary>
        /// TabSelect defaults to idmTabSelectAll. The idmDialogExit result reports how the dialog
        /// was closed.
        /// </summary>
        [DispId(54)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        idmDialogExit ShowPropertiesDialog([Optional()] [DefaultParameterValue(idmTabSelect.idmTabSelectAll)] idmTabSelect TabSelect);
        
        /// <summary>
        /// Adds a third optional VARIANT, ObjectSet, to the Verb and PlugInKey taken by the hidden
        /// _DoCommand. When ObjectSet is omitted, it goes as a missing VARIANT.
        /// </summary>
        [DispId(55)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DoCommand([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Verb, [In()] [Optional()] [DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string PlugInKey, [In()] [Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ObjectSet);
        
        /// <summary>
        /// RelationshipClassName is required. The two enums default to idmDocRelFilterVer and
        /// idmRelUseTail.
        /// </summary>
        [DispId(56)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ObjectSet FilterRelationships([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string RelationshipClassName, [In()] [Optional()] [DefaultParameterValue(idmDocRelationshipFilter.idmDocRelFilterVer)] idmDocRelationshipFilter FilterOption, [In()] [Optional()] [DefaultParameterValue(idmRelationshipOption.idmRelUseTail)] idmRelationshipOption Option);
        
        /// <summary>
        /// Path defaults to an empty BSTR and OverwriteOption to idmOverwriteNever. The returned
        /// BSTR becomes a managed string.
        /// </summary>
        [DispId(57)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetNativeFile([In()] [Optional()] [DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path, [In()] [Optional()] [DefaultParameterValue(idmOverwriteOption.idmOverwriteNever)] idmOverwriteOption OverwriteOption);
        
        /// <summary>
        /// Length defaults to 2147483647, which is int.MaxValue, the largest int, so a caller who
        /// omits it sets no upper bound of its own on the length.
        /// </summary>
        [DispId(58)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCOLDText([In()] int PageNumber, [In()] int Row, [In()] int Column, [In()] [Optional()] [DefaultParameterValue(2147483647)] int Length);
        
        /// <summary>
        /// Takes the same PageNumber as GetCOLDText. Together with GetCOLDColumnsCount, it gives a
        /// caller per-page counts for choosing Row and Column; the index base is set by the COM
        /// object.
        /// </summary>
        [DispId(59)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetCOLDRowsCount([In()] int PageNumber);
        
        [DispId(60)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetCOLDColumnsCount([In()] int PageNumber);
        
        /// <summary>
        /// The VARIANT result becomes a managed object whose runtime type depends on the field, so
        /// callers must check it before casting.
        /// </summary>
        [DispId(61)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetFormFieldValue([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Option defaults to idmDocFormFieldNames. If the VARIANT holds a SAFEARRAY, it arrives as
        /// a managed array.
        /// </summary>
        [DispId(62)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetFormFields([In()] [Optional()] [DefaultParameterValue(idmDocFormField.idmDocFormFieldNames)] idmDocFormField Option);
        
        /// <summary>
        /// Works as a pair with GetPropertiesDialogEditMode, keyed by the same idmTabSelect value.
        /// bVal is marshaled as a VARIANT_BOOL.
        /// </summary>
        [DispId(63)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetPropertiesDialogEditMode([In()] idmTabSelect TabSelect, [In()] bool bVal);
        
        [DispId(64)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetPropertiesDialogEditMode([In()] idmTabSelect tab);
        
        /// <summary>
        /// All three arguments are optional: RestoreTo becomes an empty BSTR, and the options
        /// become idmDocRestoreArchiveNoUI and idmOverwriteNever. The int result is returned as
        /// given by the COM object.
        /// </summary>
        [DispId(65)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int RestoreArchiveFiles([In()] [Optional()] [DefaultParameterValue("")] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string RestoreTo, [In()] [Optional()] [DefaultParameterValue(idmRestoreArchiveOption.idmDocRestoreArchiveNoUI)] idmRestoreArchiveOption RestoreOption, [In()] [Optional()] [DefaultParameterValue(idmOverwriteOption.idmOverwriteNever)] idmOverwriteOption OverwriteOption);
        
        /// <summary>
        /// This member is also hidden by TypeLibFunc 64. It holds the slot between
        /// RestoreArchiveFiles and VersionDelete, so it must stay declared here.
        /// </summary>
        [DispId(66)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [TypeLibFunc(((short)(64)))]
        void ReleaseDocument();
        
        /// <summary>
        /// bstrVerId is required. VersionDeleteOption defaults to idmVersionDeleteDefault.
        /// </summary>
        [DispId(67)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void VersionDelete([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrVerId, [In()] [Optional()] [DefaultParameterValue(idmVersionDeleteOption.idmVersionDeleteDefault)] idmVersionDeleteOption VersionDeleteOption);
        
        /// <summary>
        /// The document's index properties, as a read-only Properties collection.
        /// </summary>
        [DispId(1)]
        Properties Properties {
            // Although its DispId is 1, this getter is declared last and so takes the slot after
            // VersionDelete. The interface pointer it returns is wrapped as a Properties runtime
            // callable wrapper.
            [DispId(1)]
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
    }
}
