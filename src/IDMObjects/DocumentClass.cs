/*
 * Wraps a COM document class so .NET code can create it and call into it directly, with every
 * method extern and forwarded to the COM implementation by its dispatch id. The calls cover the
 * document's content (annotations, COLD text, form fields), its files (cached, native, archived,
 * reference, shortcut), its lifecycle (save, save new, delete, refresh, version delete) and
 * actions such as launch, print, send and property dialogs. Many parameters are optional VARIANTs
 * or enums with defaults, so most calls need only their first arguments.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
    [ComImport]
    [TypeLibType((short)2)]
    [ClassInterface((short)0)]
    [Guid("1CA8A500-E55C-11CF-9D38-00A02457680B")]
    public class DocumentClass : IFnDocumentDual, Document
    {
        /// <summary>
        /// PageNumber picks the page for the new annotation, and AnnoClass crosses as a VARIANT.
        /// </summary>
        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Annotation CreateAnnotation([In] int PageNumber, [In, MarshalAs(UnmanagedType.Struct)] object AnnoClass);

        /// <summary>
        /// StartPage is an optional VARIANT, so it may be left out.
        /// </summary>
        [DispId(31)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void CreateReferenceFile([In, MarshalAs(UnmanagedType.BStr)] string Path, [In, Optional, MarshalAs(UnmanagedType.Struct)] object StartPage);

        [DispId(32)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Delete();

        /// <summary>
        /// Left out, PageNumber goes as 0 and AlternateCache as an empty string, while Options is
        /// an optional VARIANT.
        /// </summary>
        [DispId(34)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCachedFile(
          [In, Optional, DefaultParameterValue(0)] int PageNumber,
          [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string AlternateCache,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object Options);

        [DispId(35)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);

        [DispId(36)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet GetPageAnnotations([In] int PageNumber);

        /// <summary>
        /// Like the custom object's GetState, this tests one idmDocState value and returns a bool.
        /// </summary>
        [DispId(37)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GetState([In] idmDocState Option);

        [DispId(38)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Launch(idmDocLaunchOption LaunchOption = idmDocLaunchOption.idmDocLaunchIDMViewer);

        /// <summary>
        /// PrinterType defaults to idmPrintNative and PageRange may be left out, so DoPrint() with
        /// no arguments is valid and returns an int.
        /// </summary>
        [DispId(39)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int DoPrint([In, Optional, DefaultParameterValue(idmPrinterType.idmPrintNative)] idmPrinterType PrinterType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object PageRange);

        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Route([In, Optional, MarshalAs(UnmanagedType.Struct)] object StartPage, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Options);

        [DispId(41)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save();

        [DispId(42)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SaveNew([In, Optional, MarshalAs(UnmanagedType.Struct)] object Files, [In, Optional, MarshalAs(UnmanagedType.Struct)] object SaveNewOptions);

        /// <summary>
        /// Every addressing and content argument is an optional VARIANT, so callers can pass only
        /// the ones they need by name. Options defaults to idmSendNoUI.
        /// </summary>
        [DispId(43)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Send(
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object Username,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object To,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object CC,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object BlindCC,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object Subject,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object Body,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object PageRange,
          idmSendOptions Options = idmSendOptions.idmSendNoUI);

        /// <summary>
        /// _ShowPropertiesDialog and ShowPropertiesDialog are separate entries at dispatch ids 44
        /// and 54, and only the latter takes a tab selection.
        /// </summary>
        [TypeLibFunc((short)64)]
        [DispId(44)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern idmDialogExit _ShowPropertiesDialog();

        [DispId(46)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Refresh(idmDocRefreshOptions Option = idmDocRefreshOptions.idmRefreshAll);

        /// <summary>
        /// _DoCommand (id 47) and DoCommand (id 55) both take a verb and a plug-in key, and only
        /// DoCommand also accepts an ObjectSet argument.
        /// </summary>
        [DispId(47)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc((short)64)]
        public virtual extern void _DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, MarshalAs(UnmanagedType.BStr)] string PlugInKey = "");

        [DispId(48)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string CreateShortcut([In, MarshalAs(UnmanagedType.BStr)] string Path = "");

        /// <summary>
        /// Option defaults to idmDocPRNew. PublishElement carries IDispatchConstant, so when
        /// omitted it is passed as a null IDispatch rather than a missing VARIANT.
        /// </summary>
        [DispId(49)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern PublishRequest CreatePublishRequest(
          [In, Optional, DefaultParameterValue(idmDocPROption.idmDocPRNew)] idmDocPROption Option,
          [In, Optional, MarshalAs(UnmanagedType.IDispatch), IDispatchConstant] object PublishElement);

        [DispId(50)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet FilterPublishedElements([In] idmDocFilterPE idmPEOption = idmDocFilterPE.idmDocPECurVers);

        [DispId(54)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern idmDialogExit ShowPropertiesDialog(idmTabSelect TabSelect = idmTabSelect.idmTabSelectAll);

        [DispId(55)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DoCommand(
          [In, MarshalAs(UnmanagedType.BStr)] string Verb,
          [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string PlugInKey,
          [In, Optional, MarshalAs(UnmanagedType.Struct)] object ObjectSet);

        /// <summary>
        /// Only RelationshipClassName is required, and the filter and option default to
        /// idmDocRelFilterVer and idmRelUseTail. The matches come back as an ObjectSet.
        /// </summary>
        [DispId(56)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ObjectSet FilterRelationships(
          [In, MarshalAs(UnmanagedType.BStr)] string RelationshipClassName,
          [In] idmDocRelationshipFilter FilterOption = idmDocRelationshipFilter.idmDocRelFilterVer,
          [In] idmRelationshipOption Option = idmRelationshipOption.idmRelUseTail);

        [DispId(57)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetNativeFile(
          [In, MarshalAs(UnmanagedType.BStr)] string Path = "",
          [In] idmOverwriteOption OverwriteOption = idmOverwriteOption.idmOverwriteNever);

        /// <summary>
        /// Length defaults to 2147483647, which is int.MaxValue, so omitting it sets no upper bound
        /// from this side. GetCOLDRowsCount and GetCOLDColumnsCount report a page's row and column
        /// counts and can be used to choose Row and Column.
        /// </summary>
        [DispId(58)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetCOLDText(
          [In] int PageNumber,
          [In] int Row,
          [In] int Column,
          [In] int Length = 2147483647);

        [DispId(59)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetCOLDRowsCount([In] int PageNumber);

        [DispId(60)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetCOLDColumnsCount([In] int PageNumber);

        /// <summary>
        /// The value arrives as a VARIANT, so its contents set the .NET type of the returned
        /// object.
        /// </summary>
        [DispId(61)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetFormFieldValue([In, MarshalAs(UnmanagedType.BStr)] string Name);

        [DispId(62)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetFormFields([In] idmDocFormField Option = idmDocFormField.idmDocFormFieldNames);

        /// <summary>
        /// Pairs with GetPropertiesDialogEditMode: both address one tab through idmTabSelect, one
        /// setting and the other reading a bool edit mode for it.
        /// </summary>
        [DispId(63)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetPropertiesDialogEditMode([In] idmTabSelect TabSelect, [In] bool bVal);

        [DispId(64)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GetPropertiesDialogEditMode([In] idmTabSelect tab);

        /// <summary>
        /// Every argument has a default, so RestoreArchiveFiles() alone uses an empty RestoreTo,
        /// idmDocRestoreArchiveNoUI and idmOverwriteNever. It returns an int.
        /// </summary>
        [DispId(65)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int RestoreArchiveFiles(
          [In, MarshalAs(UnmanagedType.BStr)] string RestoreTo = "",
          [In] idmRestoreArchiveOption RestoreOption = idmRestoreArchiveOption.idmDocRestoreArchiveNoUI,
          [In] idmOverwriteOption OverwriteOption = idmOverwriteOption.idmOverwriteNever);

        [TypeLibFunc((short)64)]
        [DispId(66)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ReleaseDocument();

        [DispId(67)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void VersionDelete(
          [In, MarshalAs(UnmanagedType.BStr)] string bstrVerId,
          [In] idmVersionDeleteOption VersionDeleteOption = idmVersionDeleteOption.idmVersionDeleteDefault);

        /// <summary>
        /// The document's index properties, as a read-only Properties collection.
        /// </summary>
        [DispId(1)]
        public virtual extern Properties Properties
        {
            // The getter is extern and runtime-implemented, so each read goes to the COM object
            // through dispatch id 1 and returns an interface.
            [DispId(1)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
