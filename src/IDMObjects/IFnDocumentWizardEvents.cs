/*
 * Declares a dispatch-only COM callback interface and one managed delegate type for each of its
 * methods. An object implementing the interface receives each call through IDispatch, and every
 * object argument arrives as an untyped IDispatch reference. The two Before callbacks carry a
 * bUpdate flag by reference, whose final value goes back to the caller. The delegates copy the
 * callback parameters, except that bUpdate is declared out. No state is shared, and the order of
 * calls is set by the calling COM object.
 */
namespace IDMObjects {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Flags 4096 mark this as dispatch-only (not dual), so event calls arrive through IDispatch.
    /// No member declares a DispId.
    /// </summary>
    [ComImport()]
    [Guid("BC8098E8-2D7A-11D2-BB36-006008161DBB")]
    [TypeLibType(((short)(4096)))]
    public interface IFnDocumentWizardEvents {
        
        /// <summary>
        /// bUpdate is passed by reference, so the value the implementer leaves in it returns to the
        /// caller when the call ends. The matching delegate declares it out, which forces a handler
        /// to assign it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforePropertiesChange([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pToObject, [In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pFromObject, ref bool bUpdate);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterPropertiesChange([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
        
        /// <summary>
        /// This method has the same shape as BeforePropertiesChange: two IDispatch objects and a
        /// by-reference bUpdate flag that carries the implementer's answer back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeSecurityChange([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pToObject, [In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pFromObject, ref bool bUpdate);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterSecurityChange([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
        
        /// <summary>
        /// pRootAction arrives as a bare IDispatch reference, so its type must be found at run time
        /// before any typed use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RootActionAvailable([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pRootAction);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void WizardFinish([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
        
        /// <summary>
        /// WizardCancel is the only callback with no arguments, while WizardFinish passes an
        /// object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void WizardCancel();
        
        /// <summary>
        /// BeforePublishSave and AfterPublishSave each pass one IDispatch object, and neither has a
        /// flag for returning an answer to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforePublishSave([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterPublishSave([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DocClassChange([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
    }
    
    /// <summary>
    /// One delegate per event. ComVisible(false) keeps these delegates out of COM exports.
    /// </summary>
    [ComVisible(false)]
    public delegate void IFnDocumentWizardEvents_BeforePropertiesChangeEventHandler([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pToObject, [In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pFromObject, out bool bUpdate);
    
    /// <summary>
    /// The parameter and its IDispatch marshaling match AfterPropertiesChange exactly.
    /// </summary>
    [ComVisible(false)]
    public delegate void IFnDocumentWizardEvents_AfterPropertiesChangeEventHandler([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
    
    [ComVisible(false)]
    public delegate void IFnDocumentWizardEvents_AfterSecurityChangeEventHandler([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
    
    /// <summary>
    /// The delegates follow a different order from the interface methods, so they must be matched
    /// to methods by name, not by position.
    /// </summary>
    [ComVisible(false)]
    public delegate void IFnDocumentWizardEvents_BeforePublishSaveEventHandler([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
    
    [ComVisible(false)]
    public delegate void IFnDocumentWizardEvents_AfterPublishSaveEventHandler([In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object pObject);
    
    /// <summary>
    /// Handlers of this delegate must assign bUpdate before returning, because it is an out
    /// parameter. Both objects reach the handler as IDispatch references, not as typed interfaces.
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void IFnDocumentWizardEvents_BeforeSecurityChangeEventHandler([InAttribute()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object pToObject, [InAttribute()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object pFromObject, out bool bUpdate);
    
    [ComVisibleAttribute(false)]
    public delegate void IFnDocumentWizardEvents_DocClassChangeEventHandler([InAttribute()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object pObject);
    
    [ComVisibleAttribute(false)]
    public delegate void IFnDocumentWizardEvents_RootActionAvailableEventHandler([InAttribute()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object pRootAction);
    
    /// <summary>
    /// The handler takes no parameters, matching WizardCancel, so the call itself is the only
    /// information it receives.
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void IFnDocumentWizardEvents_WizardCancelEventHandler();
    
    /// <summary>
    /// pObject keeps the same IDispatch marshaling as WizardFinish's argument.
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void IFnDocumentWizardEvents_WizardFinishEventHandler([InAttribute()] [MarshalAsAttribute(UnmanagedType.IDispatch)] object pObject);
}
