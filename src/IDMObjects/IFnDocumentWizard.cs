/*
 * Declares the managed view of a COM document wizard that holds a parent object and is shown in a
 * chosen mode. Show returns how the dialog closed and reports an execute status through its out
 * parameter.
 */
namespace IDMObjects {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("548CDFF4-A919-11D3-8927-00104BCAD342")]
    [TypeLibType(((short)(4160)))]
    public interface IFnDocumentWizard {
        
        /// <summary>
        /// get_Parent and set_Parent share DispId 1 because they are the two accessors of one COM
        /// property. The setter accepts any object, marshaled as IDispatch, while the getter
        /// returns it typed as GenericObject.
        /// </summary>
        [DispId(1)]
        [SpecialName()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        GenericObject get_Parent();
        
        [DispId(1)]
        [SpecialName()]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void set_Parent([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object ppVal);
        
        [DispId(8)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        idmDialogExit Show([In()] idmDocumentWizardMode Mode, out idmDocumentWizardExecuteStatus pWizardExecuteStatus);
    }
}
