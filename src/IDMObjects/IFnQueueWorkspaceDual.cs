/*
 * Declares the dual COM interface for a queue workspace. Through it, queues are filtered by
 * prefix, opened by name or created, and the workspace itself is deleted, saved or saved as new.
 * Each queue comes back as a COM interface pointer wrapped as Queue.
 */
namespace IDMObjects
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("B103B999-0BDA-11D3-88C9-00104BCAD342"), DefaultMember("Name"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IFnQueueWorkspaceDual : IFnGenericObject
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        ObjectSet FilterQueues([MarshalAs(UnmanagedType.BStr), Optional, DefaultParameterValue("")] string Prefix);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        Queue GetQueue([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        Queue CreateQueue([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        void Delete();
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmQueueWorkspaceState Option);
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        void Save();
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        void SaveNew([Optional, MarshalAs(UnmanagedType.Struct)] object Options);
    }
}
