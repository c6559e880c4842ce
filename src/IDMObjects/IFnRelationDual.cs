/*
 * Declares the dual COM interface for a relation object, with calls to test its state, delete it,
 * save it and read an extended property.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("865F16A0-92E3-11D3-BE18-0050047CD1CA"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IFnRelationDual : IFnGenericObject
    {
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmRelationshipState State);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        void Delete();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        void Save();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);
    }
}
