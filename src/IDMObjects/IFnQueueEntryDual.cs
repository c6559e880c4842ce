/*
 * Declares the dual COM interface for one queue entry, with calls to clear, delete, insert, make
 * read-write and update it. Only Update returns a value.
 */
namespace IDMObjects
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("B103B997-0BDA-11D3-88C9-00104BCAD342"), DefaultMember("Properties"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IFnQueueEntryDual : IFnGenericObject
    {
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        void Delete();
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        void Insert();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        void MakeReadWrite();
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        bool Update([Optional, DefaultParameterValue(false)] bool UpdateBusy);
    }
}
