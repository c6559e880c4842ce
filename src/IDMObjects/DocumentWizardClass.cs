/*
 * Makes a COM document wizard usable from .NET. Its Parent is read and set through accessor
 * methods sharing dispatch id 1. Show runs the wizard in a given mode, returns how the dialog was
 * closed, and reports the execution status separately through its out parameter.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
    [ClassInterface((short)0)]
    [ComSourceInterfaces("IDMObjects.IFnDocumentWizardEvents\0\0")]
    [TypeLibType((short)2)]
    [Guid("517E29E6-2D81-11D2-BB36-006008161DBB")]
    [ComImport]
    public class DocumentWizardClass : IFnDocumentWizard, DocumentWizard, IFnDocumentWizardEvents_Event
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern GenericObject get_Parent();

        /// <summary>
        /// The setter takes any IDispatch object, even though the getter returns a GenericObject.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void set_Parent([In, MarshalAs(UnmanagedType.IDispatch)] object ppVal);

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern idmDialogExit Show(
          [In] idmDocumentWizardMode Mode,
          out idmDocumentWizardExecuteStatus pWizardExecuteStatus);
    }
}
