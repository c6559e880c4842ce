/*
 * Declares managed proxies for native COM command objects. Each class is ComImport with its own
 * CLSID, so `new` on it asks COM to create the registered object. Every extern InternalCall member
 * is a runtime stub that forwards the call to the native object, and no state is kept on the
 * managed side. All classes share one command shape: execute, select and deselect, options dialog,
 * validate and state query, under fixed dispatch IDs. CommandGetCachedFileClass adds two more
 * members. Execute and validate calls take a caller-supplied Action, passed as a COM interface
 * pointer.
 */
namespace IDMObjects
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// TypeLibType value 2 is the FCanCreate flag, marking the coclass as creatable.
    /// ClassInterfaceType.None means no class interface is generated, so callers reach these
    /// members through the two implemented interfaces. The Guid is the CLSID used for COM
    /// activation, so changing it points `new` at a different registered class or makes creation
    /// fail.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("76875582-7F09-11D2-879B-0060081EC764")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandArchiveClass : IFnArchiveCommand, CommandArchive
    {
        
        /// <summary>
        /// Without PreserveSig, the runtime treats the native method as returning an HRESULT. A
        /// failure code is raised as a COMException, and the int returned here is the native retval
        /// out-parameter, not the HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        /// <summary>
        /// pParentAction is marshaled as an interface pointer, so any managed object passed here
        /// must be exposable to COM as the Action interface. A null reference is passed as a null
        /// pointer, and what the native side does with it is not decided here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        /// <summary>
        /// The bool result comes from the native retval after HRESULT translation. What true or
        /// false means is defined entirely by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        /// <summary>
        /// hParentWnd carries a window handle as a 32-bit int. Its default of 0 is compiled into
        /// each call site that omits it, so changing the default here only affects callers after
        /// they are recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        /// <summary>
        /// The returned interface pointer is wrapped in a runtime callable wrapper; a null pointer
        /// from native code arrives as null. The wrapper holds a COM reference until it is
        /// collected or explicitly released.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        /// <summary>
        /// Dispatch IDs jump from 6 to 13. Late-bound IDispatch callers invoke members by these
        /// exact numbers, so they must stay as declared even though they are not consecutive.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }

    
    /// <summary>
    /// Same command shape as CommandArchiveClass, but under its own CLSID, so `new` here activates
    /// a different native object. Matching dispatch IDs let late-bound code call any of these
    /// commands by the same numbers.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("791D81A2-79BE-11D2-879A-0060081EC764")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandCancelCheckoutClass : IFnCancelCheckoutCommand, CommandCancelCheckout
    {

        /// <summary>
        /// An exception from this call means the native code returned a failure HRESULT, and no int
        /// result is produced in that case.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();

        /// <summary>
        /// bModal and hParentWnd are In-only, so nothing the native dialog changes in them flows
        /// back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);

        /// <summary>
        /// Validate takes the same Action interface as the execute members and hands back a
        /// ProblemDescription wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }

    
    /// <summary>
    /// A creatable coclass with its own CLSID. Its interface pair is separate from the other
    /// commands, even though the member list is identical.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("E68109E4-6E96-1192-878C-0060081EC764")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandCheckinClass : IFnCheckinCommand, CommandCheckin
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        /// <summary>
        /// GetState passes the idmCommandState value in by value as an In parameter; only the bool
        /// retval comes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }

    /// <summary>
    /// A creatable coclass with a CLSID distinct from CommandCheckinClass. Each of the two GUIDs
    /// must stay exactly as registered, or activation resolves to the wrong class.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("E68109E4-6E96-1192-878D-0060081EC764")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandCheckinLinkClass : IFnCheckinLinkCommand, CommandCheckinLink
    {
        
        /// <summary>
        /// As in every class here, the int result is the native retval; a failing HRESULT surfaces
        /// as a COMException instead of a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }
    
    /// <summary>
    /// A creatable checkout command proxy, declared with the same attribute set as the others so
    /// COM activation and interface dispatch behave the same way.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("517E29D0-2D81-11D2-BB36-006008161DBB")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandCheckoutClass : IFnCheckoutCommand, CommandCheckout
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        /// <summary>
        /// Only the first argument is required. Calls that omit hParentWnd send 0 to the native
        /// dialog.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }
    
    /// <summary>
    /// A copy command proxy. Like the other classes, it keeps no fields, so two instances share
    /// nothing unless the native objects do.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("4B042402-78C2-11D2-879A-0060081EC764")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandCopyClass : IFnCopyCommand, CommandCopy
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        /// <summary>
        /// Validate returns a COM interface, not a managed value. Holding the result keeps the
        /// native ProblemDescription object alive until the wrapper is released.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }
    
    /// <summary>
    /// A delete command proxy with the shared member set and dispatch IDs 1 to 6 and 13.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("85E80222-6FA9-11D3-9D70-00105AE788E7")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandDeleteClass : IFnDeleteCommand, CommandDelete
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        /// <summary>
        /// A state query with the same signature and dispatch ID 13 as the other classes, so one
        /// idmCommandState value can be checked across commands the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }

    
    /// <summary>
    /// This class has the shared command members plus two extra members at dispatch IDs 16 and 17.
    /// Those extra members exist only on this proxy and its interfaces.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("189D3A11-A989-11D2-8808-00805FCB9CF8")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandGetCachedFileClass : IFnGetCachedFileCommand, CommandGetCachedFile
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
        
        /// <summary>
        /// pVal is marshaled as a BSTR. The runtime allocates a BSTR copy for the call and frees it
        /// afterwards, and a null string arrives as a null BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void SetLabel([In()] [MarshalAs(UnmanagedType.BStr)] string pVal);
        
        /// <summary>
        /// SetDSA takes no arguments and returns nothing to the caller. A failing HRESULT from it
        /// is still raised as a COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void SetDSA();
    }
    
    /// <summary>
    /// An index command proxy with the shared command members only; it does not offer the two extra
    /// members of the cached-file command.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("EC9ED8E4-830B-11D2-879F-0060081EC764")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandIndexClass : IFnIndexCommand, CommandIndex
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }

    
    /// <summary>
    /// A launch command proxy. Its members dispatch to the native object created from this CLSID.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("F739DC32-A6A3-11D2-8806-00805FCB9CF8")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandLaunchClass : IFnLaunchCommand, CommandLaunch
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }
    
    /// <summary>
    /// A command proxy for the combined link-and-cancel-checkout operation. It has its own CLSID
    /// and interface pair, not a composition of the link and cancel-checkout classes declared
    /// above.
    /// </summary>
    [TypeLibType(((short)(2)))]
    [Guid("7A15C802-2901-11D3-9CF6-00105AE788E7")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class CommandLinkAndCancelCheckoutClass : IFnLinkAndCancelCheckoutCommand, CommandLinkAndCancelCheckout
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool OnSelect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern bool OnDeselect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void ShowOptionsDialog([In()] bool bModal, [In()] int hParentWnd = 0);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ProblemDescription Validate([In()] [MarshalAs(UnmanagedType.Interface)] Action pParentAction);

        /// <summary>
        /// Dispatch ID 13 matches every other class here, which keeps state queries uniform across
        /// all command proxies in this namespace.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool GetState([In()] idmCommandState State);
    }
}
