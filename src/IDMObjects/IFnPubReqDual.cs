/*
 * Declares a dual COM interface, imported by GUID, whose four calls save the object, read an
 * extended property, test a state flag and open a properties dialog.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Early-bound callers reach these methods by their declared order and late-bound callers by
    /// DispId, so neither may change.
    /// </summary>
    [ComImport, Guid("C02D4A11-727D-11D2-9947-00805FCB0CE6"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IFnPubReqDual : IFnGenericObject
    {
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        void Save([In] idmPubReqSaveOptions Option = idmPubReqSaveOptions.idmPubReqSaveWithoutUI);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmPubReqState Option);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        idmDialogExit ShowPropertiesDialog();
    }
}
