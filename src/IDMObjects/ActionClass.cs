/*
 * Wraps a creatable COM action object, and both methods are extern stubs that the runtime forwards
 * to the native object instead of running managed bodies.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComSourceInterfaces names the event interface that IFnActionEvents_Event exposes, and the
    /// doubled null ends the list of interface names.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("IDMObjects.IFnActionEvents\0\0"), Guid("517E29D5-2D81-11D2-BB36-006008161DBB"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class ActionClass : IFnAction, Action, IFnActionEvents_Event, IActionPeer
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern bool Execute([In] idmFailureBehavior eFailureBehavior, [In] bool bvarNotIfSucceeded);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(7)]
        public virtual extern ProblemDescription Validate();
    }
}
