/*
 * Declares empty base and marker interfaces for generic objects, operation data, problems, local
 * groups and the .NET event sides, plus the full interfaces of the library, annotation, link
 * recognizer and three command objects. A caller works from a Library, whose GetObject,
 * CreateObject and Filter methods hand back GenericObject, ObjectSet or PropertyDescriptions.
 * Commands are validated and executed with a parent Action passed in. For these ComImport
 * interfaces the vtable follows declaration order, so moving, inserting or deleting a member
 * misroutes early-bound calls, while DispIds matter only to late-bound IDispatch callers.
 */
namespace IDMObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Base of the dual object interfaces. It declares no members here, so a class that implements
    /// a derived interface owes only that interface's own members.
    /// </summary>
    [ComImport, Guid("4CEC12DE-924C-5280-AC6C-11F9D657E964"), TypeLibType((short)0x1050)]
    public interface IFnGenericObject { }

    /// <summary>
    /// Any library object handed back untyped: the factory and lookup methods return this and the
    /// caller casts to Document, Folder and so on.
    /// </summary>
    [ComImport, Guid("C923341A-2253-5CDA-B141-62228DAB6D1B")]
    public interface GenericObject : IFnGenericObject { }

    /// <summary>
    /// The data an operation carries from behavior to behavior; IFnSendOperationData extends it.
    /// </summary>
    [ComImport, Guid("D6B7C85D-B864-56B2-B90C-69BAC5607E04"), TypeLibType((short)0x1050)]
    public interface IFnOperationData { }

    /// <summary>
    /// InterfaceType 1 is ComInterfaceType.InterfaceIsIUnknown, so, unlike the dual interfaces
    /// here, this one has no IDispatch side; it also declares no members.
    /// </summary>
    [ComImport, Guid("138901E3-30AF-57E7-9FEF-6F9A21F77A8D"), TypeLibType((short)16), InterfaceType((short)1)]
    public interface IActionPeer { }

    /// <summary>
    /// What Validate returns: the problems found for an action or command.
    /// </summary>
    [ComImport, Guid("0D9ADA59-D841-594C-98F9-CA8F804C1648"), TypeLibType((short)0x1040)]
    public interface ProblemDescription { }

    /// <summary>
    /// One entry of LocalGroups. No creatable class stands behind it.
    /// </summary>
    [ComImport, Guid("133D3CF2-BB56-5050-8F7C-C1882D360CFC"), TypeLibType((short)0x1040)]
    public interface LocalGroup { }

    /// <summary>
    /// The .NET event side of IFnActionEvents. The events are reached through the add_ and remove_
    /// methods of IFnActionEvents_EventProvider, so none is declared here.
    /// </summary>
    [ComEventInterface(typeof(IFnActionEvents), typeof(IFnActionEvents_EventProvider)), TypeLibType((short)16), ComVisible(false)]
    public interface IFnActionEvents_Event { }

    /// <summary>
    /// Same pattern as IFnActionEvents_Event, for the events that DocumentWizard inherits;
    /// ComVisible(false) keeps it out of anything exported back to COM.
    /// </summary>
    [ComEventInterface(typeof(IFnDocumentWizardEvents), typeof(IFnDocumentWizardEvents_EventProvider)), TypeLibType((short)16), ComVisible(false)]
    public interface IFnDocumentWizardEvents_Event { }

    /// <summary>
    /// Default interface of LibraryClass, member for member as the class declares them. Name,
    /// ActiveUser and SystemType use ids below the class's 50 to 84.
    /// </summary>
    [ComImport, Guid("D43FE88D-4EC6-5203-95C8-20521B4FD8A8"), TypeLibType((short)0x1050)]
    public interface IFnCatalogDual : IFnGenericObject
    {
        /// <summary>
        /// Methods are declared first and properties last, and the vtable follows that order. An
        /// omitted [Optional] object argument such as Classes reaches the server as Type.Missing, a
        /// VARIANT marked as not supplied, not as null.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
        [return: MarshalAs(UnmanagedType.Interface)]
        PropertyDescriptions FilterPropertyDescriptions([In] idmObjectType ObjType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Classes);
        /// <summary>
        /// Hidden shorter form of FilterClassDescriptions (75), without its Options argument. The
        /// other underscored members pair the same way with a higher DispId: _GetObject with
        /// GetObject, _CreateObject with CreateObject, and _ChangePassword, _ShowPropertiesDialog
        /// and _DoCommand with their unprefixed names.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(51)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ObjectSet _FilterClassDescriptions([In] idmObjectType ObjType);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(52)]
        [return: MarshalAs(UnmanagedType.Interface)]
        GenericObject _GetObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ObjIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(53), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [return: MarshalAs(UnmanagedType.Interface)]
        GenericObject _CreateObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ClassIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        /// <summary>
        /// Username, Password and Group are optional VARIANTs, and Options defaults to
        /// idmLogonOptNoUI (0); LogonEx (83) takes exactly the same parameters and also returns a
        /// bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(54)]
        bool Logon([In, Optional, MarshalAs(UnmanagedType.Struct)] object Username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Group, [In] idmLibraryLogon Options = idmLibraryLogon.idmLogonOptNoUI);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(55)]
        void Logoff();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(56)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object varPropID);
        /// <summary>
        /// Takes a single idmLibraryState id per call and returns a bool; the ids are sequential,
        /// so OR-ing two of them asks about a third.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(57)]
        bool GetState([In] idmLibraryState Option);
        /// <summary>
        /// Option has no [In], but an enum passed by value travels only toward the server; when
        /// omitted it is idmLibraryRefreshAll (1).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(58)]
        bool Refresh(idmLibraryRefresh Option = idmLibraryRefresh.idmLibraryRefreshAll);
        /// <summary>
        /// Uses the separate idmLibrarySupports ids 1 to 11. Casting an idmLibraryState value into
        /// it asks a different question: idmLibrarySupportsReplication (12) has no name here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(59)]
        bool Supports([In] idmLibrarySupports Option);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(60)]
        void _ChangePassword([In, MarshalAs(UnmanagedType.BStr)] string OldPassword, [In, MarshalAs(UnmanagedType.BStr)] string NewPassword, [In] idmPasswordOptions Options);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(61)]
        void Save();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(62), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        idmDialogExit _ShowPropertiesDialog();
        /// <summary>
        /// PlugInKey defaults to an empty string through a C# default. DoCommand (71) reaches the
        /// same default with DefaultParameterValue("") and adds an optional ObjectSet VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(63)]
        void _DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, MarshalAs(UnmanagedType.BStr)] string PlugInKey = "");
        /// <summary>
        /// The preference comes back as a boxed VARIANT; SetPreference (65) takes the same option
        /// ids, 1 or 2, together with a VARIANT value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(64)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPreference([In] idmLibraryPreference Option);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(65)]
        void SetPreference([In] idmLibraryPreference Option, [In, MarshalAs(UnmanagedType.Struct)] object Val);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(66)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ObjectSet FilterQueueWorkspaces([MarshalAs(UnmanagedType.BStr)] string Prefix = "");
        [MethodImpl(MethodImplOptions.InternalCall), DispId(67)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CreateShortcut([In, MarshalAs(UnmanagedType.BStr)] string Path = "");
        [MethodImpl(MethodImplOptions.InternalCall), DispId(68)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ObjectSet _FilterPublishedElements([In] idmLibraryPublishedElement idmPEOption = idmLibraryPublishedElement.idmLibraryPEAll);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(69)]
        void ChangePassword([In, MarshalAs(UnmanagedType.BStr)] string OldPassword, [In, MarshalAs(UnmanagedType.BStr)] string NewPassword, [In] idmPasswordOptions Options, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Username);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(70)]
        idmDialogExit ShowPropertiesDialog(idmTabSelect TabSel = idmTabSelect.idmTabSelectAll);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(71)]
        void DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, Optional, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string PlugInKey, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ObjectSet);
        /// <summary>
        /// DispId 73 follows DoCommand at 71; this interface does not use 72, nor 77, 79 or 82.
        /// Option, OptionEx1 and OptionEx2 are optional VARIANTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(73)]
        [return: MarshalAs(UnmanagedType.Interface)]
        GenericObject CreateObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ClassIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx1, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx2);
        /// <summary>
        /// The first parameter defaults through DefaultParameterValue to idmLibraryPEAll (1);
        /// varRendEngID is an optional VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(74)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ObjectSet FilterUnPublishedElements([In, Optional, DefaultParameterValue(idmLibraryPublishedElement.idmLibraryPEAll)] idmLibraryPublishedElement idmPEOption, [In, Optional, MarshalAs(UnmanagedType.Struct)] object varRendEngID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(75)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ObjectSet FilterClassDescriptions([In] idmObjectType ObjType, [In] idmLibraryFilterClass Options = idmLibraryFilterClass.idmFilterClassAll);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(76)]
        [return: MarshalAs(UnmanagedType.Interface)]
        GenericObject GetObject([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ObjIdent, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx1, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OptionEx2);
        /// <summary>
        /// FolderSpecification is a VARIANT, and Option defaults to idmFolderStatusBoth (2).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(78)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ObjectSet FilterFolders([In, MarshalAs(UnmanagedType.Struct)] object FolderSpecification, [In] idmFolderStatus Option = idmFolderStatus.idmFolderStatusBoth);
        /// <summary>
        /// The path list comes back through an out VARIANT rather than a return value, so a caller
        /// writes GetDocPathByID(type, id, out object paths) and casts paths afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(80)]
        void GetDocPathByID([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.Struct)] object ID, [MarshalAs(UnmanagedType.Struct)] out object pPathList, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(81)]
        [return: MarshalAs(UnmanagedType.Interface)]
        GenericObject GetDocObjByPath([In] idmObjectType ObjType, [In, MarshalAs(UnmanagedType.BStr)] string Path, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Option);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(83)]
        bool LogonEx([In, Optional, MarshalAs(UnmanagedType.Struct)] object Username, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Group, [In] idmLibraryLogon Options = idmLibraryLogon.idmLogonOptNoUI);
        /// <summary>
        /// Both identifiers travel as BSTR strings, not as VARIANTs like the ids of GetObject; the
        /// option defaults to idmVersionDeleteDefault.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(84)]
        void VersionDelete([In, MarshalAs(UnmanagedType.BStr)] string bstrDocObj, [In, MarshalAs(UnmanagedType.BStr)] string bstrVerId, [In] idmVersionDeleteOption VersionDeleteOption = idmVersionDeleteOption.idmVersionDeleteDefault);
        /// <summary>
        /// Properties are declared after every method, so their vtable slots follow VersionDelete
        /// even though their DispIds, 1 to 3, are the lowest.
        /// </summary>
        [DispId(1)]
        string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        /// <summary>
        /// Marshaled as an interface pointer and wrapped as User, whose only member is Name.
        /// </summary>
        [DispId(2)]
        User ActiveUser
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        /// <summary>
        /// Has no MarshalAs, so the enum crosses as its integer value.
        /// </summary>
        [DispId(3)]
        idmSysTypeOptions SystemType
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(3)]
            get;
        }
    }

    /// <summary>
    /// Guid equals that of the Annotation coclass interface. The DispIds run from 30 to 34, written
    /// first in decimal and then in hex, so 0x1f is 31.
    /// </summary>
    [ComImport, Guid("32ADAB35-74EC-5718-BB06-B1DAF1E750CB"), TypeLibType((short)0x1050)]
    public interface IFnAnnoDual : IFnGenericObject
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(30)]
        void Delete();
        /// <summary>
        /// Takes one idmAnnoState id, from 1 to 3.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)]
        bool GetState([In] idmAnnoState Option);
        /// <summary>
        /// Hidden shorter form of ShowPropertiesDialog (0x22, which is 34); that method adds
        /// TabSelect, which defaults to idmTabSelectAll.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0x20)]
        idmDialogExit _ShowPropertiesDialog();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)]
        idmDialogExit ShowPropertiesDialog(idmTabSelect TabSelect = idmTabSelect.idmTabSelectAll);
    }

    /// <summary>
    /// Uses TypeLibType 0x1040, like ProblemDescription, LocalGroup and the command interfaces
    /// below, where the dual interfaces use 0x1050; its DispIds start at 4.
    /// </summary>
    [ComImport, Guid("C8CF454E-9D46-5EDF-B1EB-799FECD8D1FC"), TypeLibType((short)0x1040)]
    public interface IFnCDRecognizer : IFnGenericObject
    {
        /// <summary>
        /// Takes the Link to change, the new path and a bool RelativePath, and returns nothing;
        /// CanEditLink (5) answers with a bool for a given Link.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void ChangeLink([MarshalAs(UnmanagedType.Interface)] Link ppTarget, [MarshalAs(UnmanagedType.BStr)] string NewPath, bool RelativePath);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        bool CanEditLink([MarshalAs(UnmanagedType.Interface)] Link ppLink);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        bool IsFileTypeSupported();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Link CreateLink();
    }

    /// <summary>
    /// The three command interfaces below repeat the IFnCommand members with the same DispIds, as
    /// the other command interfaces do.
    /// </summary>
    [ComImport, Guid("6E3A50CA-43B8-532D-B8F2-5619F2DEFEE8"), TypeLibType((short)0x1040)]
    public interface IFnAddCommand : IFnCommand
    {
        /// <summary>
        /// Redeclared because a derived ComImport interface's vtable holds only its own members, in
        /// declaration order, so these slots must match the command's COM layout. ExecuteFirst and
        /// ExecuteFinal each take the parent Action and return an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        bool OnSelect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        bool OnDeselect();
        /// <summary>
        /// hParentWnd is a window handle carried as a 32-bit int, and it is 0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([In, MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        /// <summary>
        /// DispId 13 leaves 7 to 12 unused in this interface; State is one of the idmCommandState
        /// values 1, 2 or 4.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        bool GetState([In] idmCommandState State);
    }

    /// <summary>
    /// Same members, order and DispIds as IFnAddCommand, so the two differ only in Guid.
    /// </summary>
    [ComImport, Guid("3E14A78C-C620-5E38-BCDC-F3B03E83C045"), TypeLibType((short)0x1040)]
    public interface IFnArchiveCommand : IFnCommand
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        bool OnSelect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        bool OnDeselect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([In, MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        bool GetState([In] idmCommandState State);
    }

    /// <summary>
    /// Again the same seven members in the same order as IFnAddCommand, so the vtable layouts match
    /// slot for slot.
    /// </summary>
    [ComImport, Guid("3C56EB6E-FED9-5F1C-8933-7B255665C4FF"), TypeLibType((short)0x1040)]
    public interface IFnCancelCheckoutCommand : IFnCommand
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        bool OnSelect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        bool OnDeselect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([In, MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        bool GetState([In] idmCommandState State);
    }
}
