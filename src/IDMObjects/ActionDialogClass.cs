/*
 * Wraps a creatable COM dialog object whose two calls go straight to the native object, with the
 * Verb string passed as a BSTR.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("517E29E5-516C-11D2-A9E8-00805FCB6CA7"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class ActionDialogClass : IFnActionDialog, ActionDialog
    {
        /// <summary>
        /// FailureBehavior travels as a VARIANT and may be left out, in which case the declared
        /// default of 2 is sent. The execute status comes back through the out parameter, which
        /// also has a declared default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern idmDialogExit Show([In] idmActionDlgMode Option, [Optional, DefaultParameterValue(2), MarshalAs(UnmanagedType.Struct), In] object FailureBehavior, [Out, Optional, DefaultParameterValue(idmActionDlgExecuteStatus.idmActionDlgNotExecuted)] out idmActionDlgExecuteStatus pDialogExecuteStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern void SetupDialog([In, MarshalAs(UnmanagedType.BStr)] string Verb);
    }
}
