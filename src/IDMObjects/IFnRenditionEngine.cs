/*
 * Declares the dual COM interface for a rendition engine, with calls to test its state, delete it,
 * save it and create a style template.
 */
namespace IDMObjects
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("D8F8529D-6F80-11D2-9E0E-006008911CD3"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IFnRenditionEngine : IFnGenericObject
    {
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState(idmRenditionEngineState State);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void Delete();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        void Save();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        StyleTemplate CreateStyleTemplate([In, MarshalAs(UnmanagedType.Struct)] object ClassIdent);
    }
}
