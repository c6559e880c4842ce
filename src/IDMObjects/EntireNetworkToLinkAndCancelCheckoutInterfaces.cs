/*
 * Declares managed COM interop views of dual interfaces for an entire-network object, a
 * floating-point number, a folder, a link, and four command objects. No logic runs here. Each
 * [ComImport] interface is identified by its GUID, so the runtime can cast a COM object to it and
 * forward each call either through the vtable, in declaration order, or by DispId through
 * IDispatch. The command interfaces share a set of members: ExecuteFirst, ExecuteFinal, OnSelect,
 * OnDeselect, ShowOptionsDialog, Validate and GetState, each with the same DispId in every
 * interface. Three of those members take the parent Action.
 */
namespace IDMObjects
{
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// TypeLibType 4176 marks the interface as dual, dispatchable and hidden. Calls may go
    /// through the vtable or through IDispatch using the DispIds.
    /// </summary>
    [ComImport()]
    [GuidAttribute("B103B99B-0BDA-11D3-88C9-00104BCAD342")]
    [TypeLibTypeAttribute(((short)(4176)))]
    public interface IFnEntireNetworkDual : IFnGenericObject
    {
        /// <summary>
        /// PreserveSig is not set, so the bool is the COM [out, retval] value. A failing HRESULT
        /// surfaces as an exception rather than as false.
        /// </summary>
        [DispId(10)]
        bool Refresh();
    }
    
    /// <summary>
    /// Unlike the folder, link and network interfaces, this one derives from no other interface, so
    /// its DispIds start at 8 with nothing inherited declared here. Every operand is marshaled as
    /// an IDispatch pointer. The caller must therefore pass a COM object that exposes IDispatch,
    /// not a plain .NET number.
    /// </summary>
    [ComImport()]
    [GuidAttribute("390964DF-0BDA-11D3-88C9-00104BCAD342")]
    [TypeLibTypeAttribute(((short)(4176)))]
    public interface IFnFPNumberDual
    {
        /// <summary>
        /// The arithmetic members Add, Divide, Multiply and Subtract return nothing to the caller.
        /// </summary>
        [DispId(8)]
        void Add([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(9)]
        void Divide([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(10)]
        void Multiply([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(11)]
        void Subtract([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(12)]
        void Abs();
        
        [DispId(13)]
        void Trunc();
        
        /// <summary>
        /// The precision argument is a 16-bit short, so values outside -32768..32767 cannot be
        /// passed.
        /// </summary>
        [DispId(14)]
        void Round([In()] short nVal);
        
        [DispId(15)]
        void RoundDisplay();
        
        [DispId(16)]
        void SetUndefined();
        
        [DispId(17)]
        void Neg();
        
        /// <summary>
        /// The six comparisons Gtr, GEq, Lss, LEq, Eql and NEq take DispIds 18 to 23 in order. Each
        /// returns its bool through the retval.
        /// </summary>
        [DispId(18)]
        bool Gtr([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(19)]
        bool GEq([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(20)]
        bool Lss([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(21)]
        bool LEq([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(22)]
        bool Eql([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(23)]
        bool NEq([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ppVal);
        
        /// <summary>
        /// Both the argument and the result cross the boundary as BSTRs.
        /// </summary>
        [DispId(24)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string Format([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Val);
    }
    
    /// <summary>
    /// DispIds run from 30 to 51 with 34 absent, and Name uses DispId 1. Late-bound callers depend
    /// on these exact numbers, so they must not be renumbered.
    /// </summary>
    [ComImport()]
    [GuidAttribute("548CDFFD-A919-11D3-8927-00104BCAD342")]
    [TypeLibTypeAttribute(((short)(4176)))]
    public interface IFnFolderDual : IFnGenericObject
    {
        /// <summary>
        /// The ObjectSet comes back as an interface pointer rather than through IDispatch
        /// marshaling.
        /// </summary>
        [DispId(30)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        ObjectSet GetContents([In()] idmFolderContent ContentType);
        
        [DispId(31)]
        bool GetState([In()] idmFolderState Option);
        
        [DispId(32)]
        void Copy([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ToObject);
        
        [DispId(33)]
        void Move([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ToObject);
        
        [DispId(35)]
        void Delete();
        
        [DispId(36)]
        void File([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ObjectToFile);
        
        /// <summary>
        /// When the optional Class is omitted, interop passes a missing VARIANT rather than null.
        /// </summary>
        [DispId(37)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Folder CreateSubFolder([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Name, [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object Class);
        
        [DispId(38)]
        void Unfile([In()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object ObjectToUnfile);
        
        [DispId(39)]
        void Refresh([In()] idmFolderRefreshOption Option);
        
        [DispId(40)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Property GetExtendedProperty([In()] [MarshalAsAttribute(UnmanagedType.Struct)] object propID);
        
        [DispId(41)]
        void Save();
        
        [DispId(42)]
        void SaveNew([Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object Options);
        
        /// <summary>
        /// TypeLibFunc 64 is TypeLibFuncFlags.FHidden, which hides this member from type browsers.
        /// ShowPropertiesDialog at DispId 47 is the visible variant and adds a TabSelect argument.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(43)]
        idmDialogExit _ShowPropertiesDialog();
        
        /// <summary>
        /// A C# caller that omits the option gets idmLaunchExplorerExplore, which the compiler
        /// inserts at the call site.
        /// </summary>
        [DispId(44)]
        void Launch(idmFolderLaunchOption LaunchOption = idmFolderLaunchOption.idmLaunchExplorerExplore);
        
        /// <summary>
        /// Hidden like _ShowPropertiesDialog. DoCommand at DispId 48 takes the same Verb and
        /// PlugInKey and adds an optional ObjectSet VARIANT.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(45)]
        void _DoCommand([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Verb, [In()] [MarshalAsAttribute(UnmanagedType.BStr)] string PlugInKey = "");
        
        [DispId(46)]
        [return: MarshalAsAttribute(UnmanagedType.BStr)]
        string CreateShortcut([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Path = "");
        
        [DispId(47)]
        idmDialogExit ShowPropertiesDialog(idmTabSelect TabSelect = idmTabSelect.idmTabSelectAll);
        
        /// <summary>
        /// Here the PlugInKey default comes from DefaultParameterValueAttribute together with
        /// Optional, rather than from a C# default value.
        /// </summary>
        [DispId(48)]
        void DoCommand([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string Verb, [Optional()] [DefaultParameterValueAttribute("")] [In()] [MarshalAsAttribute(UnmanagedType.BStr)] string PlugInKey, [Optional()] [In()] [MarshalAsAttribute(UnmanagedType.Struct)] object ObjectSet);
        
        /// <summary>
        /// Marked SpecialName, takes a single VARIANT, and has no paired getter in this interface.
        /// </summary>
        [DispId(49)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void let_SelectProperties([In()] [MarshalAsAttribute(UnmanagedType.Struct)] object p0);
        
        /// <summary>
        /// Eight optional VARIANTs precede Options, which defaults to idmSendNoUI. Named arguments
        /// avoid shifting values into the wrong position.
        /// </summary>
        [DispId(50)]
        void Send([In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object Username, [In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object Password, [In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object To, [In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object CC, [In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object BlindCC, [In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object Subject, [In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object Body, [In()] [Optional()] [MarshalAsAttribute(UnmanagedType.Struct)] object PageRange, idmSendOptions Options = idmSendOptions.idmSendNoUI);
        
        /// <summary>
        /// Option defaults to idmFolderStatusBoth when omitted.
        /// </summary>
        [DispId(51)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        ObjectSet FilterSubFolders([In()] [MarshalAsAttribute(UnmanagedType.Struct)] object FolderSpecification, [In()] idmFolderStatus Option = idmFolderStatus.idmFolderStatusBoth);
        
        /// <summary>
        /// The folder name, read and written as a BSTR.
        /// </summary>
        [DispId(1)]
        string Name
        {
            // The getter's result is converted from a BSTR.
            [return: MarshalAsAttribute(UnmanagedType.BStr)]
            get;
            // Assigned strings are marshaled to BSTR on the way in.
            [param: In(), MarshalAsAttribute(UnmanagedType.BStr)]
            set;
        }
    }
    
    /// <summary>
    /// TypeLibType 4160 marks this interface as dual and dispatchable, without the hidden
    /// flag used on the object interfaces above.
    /// </summary>
    [ComImport()]
    [TypeLibTypeAttribute(((short)(4160)))]
    [GuidAttribute("189D3A12-A989-11D2-8808-00805FCB9CF8")]
    public interface IFnGetCachedFileCommand : IFnCommand
    {
        /// <summary>
        /// In addition to the shared command members, this interface declares SetLabel at DispId 16
        /// and SetDSA at DispId 17.
        /// </summary>
        [DispId(1)]
        int ExecuteFirst([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(2)]
        int ExecuteFinal([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(3)]
        bool OnSelect();
        
        [DispId(4)]
        bool OnDeselect();
        
        /// <summary>
        /// The parent window handle is a 32-bit int defaulting to 0, and bModal is marshaled with
        /// the default bool conversion.
        /// </summary>
        [DispId(5)]
        void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        /// <summary>
        /// Validate returns a ProblemDescription interface pointer for the given parent Action.
        /// </summary>
        [DispId(6)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        ProblemDescription Validate([In()] [MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        /// <summary>
        /// The State selector chooses which flag is queried, and the answer comes back as a bool.
        /// </summary>
        [DispId(13)]
        bool GetState([In()] idmCommandState State);
        
        /// <summary>
        /// The label is passed in as a BSTR.
        /// </summary>
        [DispId(16)]
        void SetLabel([In()] [MarshalAsAttribute(UnmanagedType.BStr)] string pVal);
        
        [DispId(17)]
        void SetDSA();
    }
    
    /// <summary>
    /// Has the same shape and DispIds as the get-cached-file command, without SetLabel and SetDSA.
    /// </summary>
    [ComImport()]
    [GuidAttribute("EC9ED8E3-830B-11D2-879F-0060081EC764")]
    [TypeLibTypeAttribute(((short)(4160)))]
    public interface IFnIndexCommand : IFnCommand
    {
        [DispId(1)]
        int ExecuteFirst([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(2)]
        int ExecuteFinal([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(3)]
        bool OnSelect();
        
        [DispId(4)]
        bool OnDeselect();
        
        [DispId(5)]
        void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [DispId(6)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        ProblemDescription Validate([In()] [MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(13)]
        bool GetState([In()] idmCommandState State);
    }
    
    /// <summary>
    /// Declares the same shared command members and DispIds as the index command.
    /// </summary>
    [ComImport()]
    [GuidAttribute("F739DC31-A6A3-11D2-8806-00805FCB9CF8")]
    [TypeLibTypeAttribute(((short)(4160)))]
    public interface IFnLaunchCommand : IFnCommand
    {
        [DispId(1)]
        int ExecuteFirst([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(2)]
        int ExecuteFinal([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(3)]
        bool OnSelect();
        
        [DispId(4)]
        bool OnDeselect();
        
        [DispId(5)]
        void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [DispId(6)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        ProblemDescription Validate([In()] [MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(13)]
        bool GetState([In()] idmCommandState State);
    }
    
    /// <summary>
    /// Uses the 4160 flags like the commands, yet derives from IFnGenericObject like the folder.
    /// Its own DispIds are 1, 2 and 11 to 13.
    /// </summary>
    [ComImport()]
    [TypeLibTypeAttribute(((short)(4160)))]
    [GuidAttribute("548CDFF5-A919-11D3-8927-00104BCAD342")]
    public interface IFnLink : IFnGenericObject
    {
        [DispId(1)]
        bool GetState([In()] idmLinkStateSelector StateSelector);
        
        [DispId(2)]
        void Refresh();
        
        /// <summary>
        /// Hidden with FHidden here, while the folder exposes its GetExtendedProperty openly.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(11)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Property GetExtendedProperty([In()] [MarshalAsAttribute(UnmanagedType.Struct)] object propID);
        
        /// <summary>
        /// Both arguments are optional. TabSelect defaults to idmTabSelectAll through
        /// DefaultParameterValueAttribute, and displayMask is a VARIANT that is passed as missing
        /// when omitted.
        /// </summary>
        [DispId(12)]
        idmDialogExit ShowPropertiesDialog([Optional()] [DefaultParameterValueAttribute(idmTabSelect.idmTabSelectAll)] idmTabSelect TabSelect, [Optional()] [In()] [MarshalAsAttribute(UnmanagedType.Struct)] object displayMask);
        
        /// <summary>
        /// Returns a new Link interface pointer rather than this one.
        /// </summary>
        [DispId(13)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        Link Clone();
    }
    
    /// <summary>
    /// Declares the same shared command members as the other command interfaces.
    /// </summary>
    [ComImport()]
    [TypeLibTypeAttribute(((short)(4160)))]
    [GuidAttribute("7A15C801-2901-11D3-9CF6-00105AE788E7")]
    public interface IFnLinkAndCancelCheckoutCommand : IFnCommand
    {
        [DispId(1)]
        int ExecuteFirst([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(2)]
        int ExecuteFinal([MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        [DispId(3)]
        bool OnSelect();
        
        [DispId(4)]
        bool OnDeselect();
        
        [DispId(5)]
        void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [DispId(6)]
        [return: MarshalAsAttribute(UnmanagedType.Interface)]
        ProblemDescription Validate([In()] [MarshalAsAttribute(UnmanagedType.Interface)] Action pParentAction);
        
        /// <summary>
        /// GetState keeps DispId 13 across all the command interfaces, so late-bound callers can
        /// query any of them the same way.
        /// </summary>
        [DispId(13)]
        bool GetState([In()] idmCommandState State);
    }
}
