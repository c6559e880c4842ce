/*
 * Declares the dual COM interface for a queue query specification. It gives two ways to read
 * results: Browse returns a browse set to navigate, and Fetch returns a collection of entries.
 * Count and Clear round it out.
 */
namespace IDMObjects
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("B103B995-0BDA-11D3-88C9-00104BCAD342"), DefaultMember("Filters"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IFnQueueQuerySpecificationDual : IFnGenericObject
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        QueueBrowseSet Browse();
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        int Count();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        QueueEntries Fetch([Optional, DefaultParameterValue(idmQueueDeleteOpt.idmDeleteNone)] idmQueueDeleteOpt DeleteFlags, [Optional, DefaultParameterValue(1)] int MaxResults, [Optional, DefaultParameterValue(true)] bool SetBusy);
    }
}
