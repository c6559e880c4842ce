/*
 * Declares .NET bindings for COM dual interfaces covering stored searches, single actions, action
 * collections, an action dialog, an add-and-link command and an action event sink, plus one
 * delegate for each sink method. Every method is InternalCall, so the runtime forwards each call
 * to the unmanaged object and turns a failing HRESULT into a thrown exception, since none of them
 * uses PreserveSig. Objects travel between these interfaces as COM pointers: the collection holds
 * Action objects and runs them together, the add-and-link command receives its parent Action when
 * it executes or validates, and sink methods receive the source action as IDispatch.
 */
namespace IDMObjects
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// TypeLibType 0x1040 combines the dual and dispatchable flags, so the interface can be called
    /// both through its vtable and by DispId. The runtime maps methods to vtable slots in
    /// declaration order, not DispId order, so reordering members misroutes early-bound calls.
    /// DefaultMember makes Name the member that late-bound callers reach when they use the object
    /// without naming a member.
    /// </summary>
    [ComImport, Guid("390964D2-0BDA-11D3-88C9-00104BCAD342"), TypeLibType((short) 0x1040), DefaultMember("Name")]
    public interface ICoFnStoredSearch : IFnGenericObject
    {
        /// <summary>
        /// When SaveOptions is omitted, both the criterion and the properties flags are passed
        /// together as one OR-ed value. The display type library name defaults to an empty BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(50)]
        void Save([In] idmStoredSearchSaveOptions SaveOptions = idmStoredSearchSaveOptions.idmStoredSearchSaveCriterion | idmStoredSearchSaveOptions.idmStoredSearchSaveProperties, [In, MarshalAs(UnmanagedType.BStr)] string NewDisplayerTypeLibName = "");
        /// <summary>
        /// The default option is the NoUI member of the SaveNew options enum. As with Save, the
        /// type library name goes out as a BSTR and defaults to empty.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x33)]
        void SaveNew([In] idmStoredSearchSaveNewOptions SaveOptions = idmStoredSearchSaveNewOptions.idmStoredSearchSaveNewNoUI, [In, MarshalAs(UnmanagedType.BStr)] string NewDisplayerTypeLibName = "");
        /// <summary>
        /// TypeLibFunc 0x40 marks this method hidden in the type library. It takes only a verb and
        /// a plug-in key, while DoCommand at DispId 0x45 also accepts an object set.
        /// </summary>
        [DispId(60), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall)]
        void _DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [In, MarshalAs(UnmanagedType.BStr)] string PlugInKey = "");
        /// <summary>
        /// The result comes back as a BSTR and is converted to a managed string. Path is optional
        /// and defaults to an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3d)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CreateShortcut([In, MarshalAs(UnmanagedType.BStr)] string Path = "");
        /// <summary>
        /// If TabSelect is omitted, the All member of the tab selection enum is passed.
        /// </summary>
        [DispId(0x44), MethodImpl(MethodImplOptions.InternalCall)]
        idmDialogExit ShowPropertiesDialog(idmTabSelect TabSelect = idmTabSelect.idmTabSelectAll);
        /// <summary>
        /// PlugInKey uses Optional with DefaultParameterValue, so callers that omit it send an
        /// empty string. ObjectSet has no default value, so in COM interop C# passes Type.Missing,
        /// and the callee receives that as a missing VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x45)]
        void DoCommand([In, MarshalAs(UnmanagedType.BStr)] string Verb, [Optional, In, DefaultParameterValue(""), MarshalAs(UnmanagedType.BStr)] string PlugInKey, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ObjectSet);
        /// <summary>
        /// Each object parameter is marshaled as a VARIANT because UnmanagedType.Struct applies to
        /// object. An omitted one arrives as a missing argument, not as null. Options is the only
        /// typed parameter and defaults to the NoUI send option.
        /// </summary>
        [DispId(70), MethodImpl(MethodImplOptions.InternalCall)]
        void Send([Optional, In, MarshalAs(UnmanagedType.Struct)] object Username, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Password, [Optional, In, MarshalAs(UnmanagedType.Struct)] object To, [Optional, In, MarshalAs(UnmanagedType.Struct)] object CC, [Optional, In, MarshalAs(UnmanagedType.Struct)] object BlindCC, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Subject, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Body, [Optional, In, MarshalAs(UnmanagedType.Struct)] object PageRange, idmSendOptions Options = idmSendOptions.idmSendNoUI);
        [DispId(0x34), MethodImpl(MethodImplOptions.InternalCall)]
        void Launch([In] idmStoredSearchLaunchOptions launchOptions = idmStoredSearchLaunchOptions.idmStoredSearchLaunchDefaults);
        /// <summary>
        /// The name is passed as a VARIANT, so any type the callee accepts can be supplied here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x42)]
        void Load([In, MarshalAs(UnmanagedType.Struct)] object varName);
        /// <summary>
        /// The default is the integer 3 cast to the enum type rather than a named member, so
        /// changing the enum's members leaves this default unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3b)]
        void Refresh([In] idmStoredSearchRefreshOptions refreshSelector = (idmStoredSearchRefreshOptions) 3);
        /// <summary>
        /// The bool result is marshaled as VARIANT_BOOL, which is the default for bool on a COM
        /// interface.
        /// </summary>
        [DispId(0x3a), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmStoredSearchStateSelector StateSelector);
        /// <summary>
        /// This method is hidden and takes no parameters, while ShowPropertiesDialog at DispId 0x44
        /// accepts a tab selection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x35), TypeLibFunc((short) 0x40)]
        idmDialogExit _ShowPropertiesDialog();
        [DispId(0x36), MethodImpl(MethodImplOptions.InternalCall)]
        void Delete();
        /// <summary>
        /// The property ID is passed as a VARIANT, and the result is marshaled back as a COM
        /// interface pointer typed as Property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x39)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object varPropID);
    }

    /// <summary>
    /// Both methods go through COM, and the bool result crosses as VARIANT_BOOL.
    /// </summary>
    [ComImport, Guid("BC8098D1-2D7A-11D2-BB36-006008161DBB"), TypeLibType((short) 0x1040)]
    public interface IFnAction : IFnGenericObject
    {
        /// <summary>
        /// The two arguments go to the callee unchanged, and its VARIANT_BOOL result becomes a
        /// managed bool.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        bool Execute([In] idmFailureBehavior eFailureBehavior, [In] bool bvarNotIfSucceeded);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate();
    }

    /// <summary>
    /// This interface derives from no base interface, so its own two methods make up the whole
    /// managed surface.
    /// </summary>
    [ComImport, Guid("BC8098E6-2D7A-11D2-BB36-006008161DBB"), TypeLibType((short) 0x1040)]
    public interface IFnActionDialog
    {
        /// <summary>
        /// FailureBehavior is a VARIANT whose default is the boxed integer 2, not an enum member.
        /// pDialogExecuteStatus is an out parameter that carries a second result alongside the
        /// dialog exit code.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        idmDialogExit Show([In] idmActionDlgMode Option, [In, MarshalAs(UnmanagedType.Struct), Optional, DefaultParameterValue(2)] object FailureBehavior, [Optional, DefaultParameterValue(idmActionDlgExecuteStatus.idmActionDlgNotExecuted), Out] out idmActionDlgExecuteStatus pDialogExecuteStatus);
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        void SetupDialog([In, MarshalAs(UnmanagedType.BStr)] string Verb);
    }

    /// <summary>
    /// TypeLibType 0x1000 sets only the dispatchable flag, so the source calls these methods by
    /// dispatch rather than through a vtable. None of the methods has a DispId attribute, so every
    /// signature here has to match its delegate below.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1000), Guid("BC8098E5-2D7A-11D2-BB36-006008161DBB")]
    public interface IFnActionEvents
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TargetObjectPropChanged([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.Struct)] object propID, [In] bool LinkChildDoc, [In, MarshalAs(UnmanagedType.Struct)] object NewVal, [In] idmActionPropIdEnum ActionPropId);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TargetObjectChanged([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.Struct)] object NewTarget);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TargetFilePathChanged([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.BStr)] string NewPath);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SelectedCommandChanged([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.IDispatch)] object pNewCommand);
        /// <summary>
        /// AtPosition is an int that reports where the sub-action was placed in pToAction.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SubActionAdded([In, MarshalAs(UnmanagedType.IDispatch)] object pToAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SubActionRemoved([In, MarshalAs(UnmanagedType.IDispatch)] object pFromAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CommandAdded([In, MarshalAs(UnmanagedType.IDispatch)] object pToAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pCommand);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CommandRemoved([In, MarshalAs(UnmanagedType.IDispatch)] object pFromTAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pCommand);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void EnabledChanged([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In] bool Enabled);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void StatusChanged([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In] idmExecuteStatus NewStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeExecuteFirst([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterExecuteFirst([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeExecuteFinal([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterExecuteFinal([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);
        /// <summary>
        /// This method carries a change identifier. EndChanges receives only the action, so
        /// handlers have to keep any state they need between the two calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeginChanges([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In] idmActionChangeEnum changeId);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void EndChanges([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void TargetVersionChanged([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.Struct)] object NewVersion);
    }

    /// <summary>
    /// Each delegate copies the parameter list and marshaling of the sink method with the same
    /// suffix, so managed handlers get the same arguments the sink receives. ComVisible false keeps
    /// these delegates out of any exported type library.
    /// </summary>
    [ComVisible(false)]
    public delegate void IFnActionEvents_AfterExecuteFinalEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);

    [ComVisible(false)]
    public delegate void IFnActionEvents_AfterExecuteFirstEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);

    [ComVisible(false)]
    public delegate void IFnActionEvents_BeforeExecuteFinalEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);

    [ComVisible(false)]
    public delegate void IFnActionEvents_BeforeExecuteFirstEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);

    [ComVisible(false)]
    public delegate void IFnActionEvents_BeginChangesEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In] idmActionChangeEnum changeId);

    [ComVisible(false)]
    public delegate void IFnActionEvents_CommandAddedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pToAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pCommand);

    [ComVisible(false)]
    public delegate void IFnActionEvents_CommandRemovedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pFromTAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pCommand);

    [ComVisible(false)]
    public delegate void IFnActionEvents_EnabledChangedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In] bool Enabled);

    [ComVisible(false)]
    public delegate void IFnActionEvents_EndChangesEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction);

    [ComVisible(false)]
    public delegate void IFnActionEvents_SelectedCommandChangedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.IDispatch)] object pNewCommand);

    [ComVisible(false)]
    public delegate void IFnActionEvents_StatusChangedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In] idmExecuteStatus NewStatus);

    [ComVisible(false)]
    public delegate void IFnActionEvents_SubActionAddedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pToAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pAction);

    [ComVisible(false)]
    public delegate void IFnActionEvents_SubActionRemovedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pFromAction, [In] int AtPosition, [In, MarshalAs(UnmanagedType.IDispatch)] object pAction);

    [ComVisible(false)]
    public delegate void IFnActionEvents_TargetFilePathChangedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.BStr)] string NewPath);

    [ComVisible(false)]
    public delegate void IFnActionEvents_TargetObjectChangedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.Struct)] object NewTarget);

    /// <summary>
    /// This delegate carries the longest parameter list of the group and must stay identical in
    /// order and types to TargetObjectPropChanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void IFnActionEvents_TargetObjectPropChangedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.Struct)] object propID, [In] bool LinkChildDoc, [In, MarshalAs(UnmanagedType.Struct)] object NewVal, [In] idmActionPropIdEnum ActionPropId);

    [ComVisible(false)]
    public delegate void IFnActionEvents_TargetVersionChangedEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pAction, [In, MarshalAs(UnmanagedType.Struct)] object NewVersion);

    /// <summary>
    /// The interface derives from IEnumerable, so foreach works directly on the collection through
    /// the GetEnumerator declared below.
    /// </summary>
    [ComImport, Guid("BC8098D2-2D7A-11D2-BB36-006008161DBB"), TypeLibType((short) 0x1040)]
    public interface IFnActions : IFnGenericObject, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        bool ExecuteAll([In] idmFailureBehavior eFailureBehavior, [In] bool bvarNotIfSucceeded);
        /// <summary>
        /// The int returned by Add comes from the callee. Insert and Remove address positions with
        /// int indexes of the same kind.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int Add([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Insert([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In] int Index);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        /// <summary>
        /// The object is passed as a GenericObject interface pointer, and the callee returns an
        /// int.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        int Find([In, MarshalAs(UnmanagedType.Interface)] GenericObject pObject);
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM, and TypeLibFunc 1 marks the method restricted. The custom
        /// marshaler wraps the returned IEnumVARIANT as a managed IEnumerator. The new modifier
        /// hides IEnumerable.GetEnumerator so that calls use this marshaled version.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4), TypeLibFunc((short) 1), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The interface inherits IFnCommand and declares its execution, selection, validation and
    /// options members here with their own DispIds.
    /// </summary>
    [ComImport, Guid("548CDFF1-A919-11D3-8927-00104BCAD342"), TypeLibType((short) 0x1040)]
    public interface IFnAddAndLinkCommand : IFnCommand
    {
        /// <summary>
        /// The parent Action is passed as an interface pointer, and the callee returns an int.
        /// ExecuteFinal at DispId 2 has the same shape.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmCommandState State);
        /// <summary>
        /// The document is passed as an interface pointer, and bOverride crosses as VARIANT_BOOL.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        void SetTemplate([In, MarshalAs(UnmanagedType.Interface)] Document pRootDoc, [In] bool bOverride);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        bool OnSelect();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ProblemDescription Validate([In, MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        /// <summary>
        /// hParentWnd is a plain int that defaults to 0. bModal has no default and must always be
        /// supplied.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        bool OnDeselect();
        /// <summary>
        /// This method has the same parameter and result marshaling as ExecuteFirst.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
    }
}
