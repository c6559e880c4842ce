/*
 * Declares the dual COM interface for a queue. Through it, managed callers create entries and
 * query specifications, look up an entry by id, add or remove property descriptions, empty or
 * delete the queue, and save it. Entries, query specifications and property descriptions come back
 * as COM interface pointers wrapped in managed types.
 */
namespace IDMObjects
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// PathName is the default member for late-bound access.
    /// </summary>
    [ComImport, Guid("B103B994-0BDA-11D3-88C9-00104BCAD342"), DefaultMember("PathName"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IFnQueueDual : IFnGenericObject
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        QueueEntry CreateEmptyEntry();
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        QueueQuerySpecification CreateQuerySpecification();
        /// <summary>
        /// EvenIfBusy is optional and defaults to false, so a plain Empty() call passes false
        /// across COM.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        void Empty([Optional, DefaultParameterValue(false)] bool EvenIfBusy);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        QueueEntry GetEntryFromId([In, MarshalAs(UnmanagedType.BStr)] string EntryId, [Optional, DefaultParameterValue(false)] bool EvenIfBusy, [Optional, DefaultParameterValue(false)] bool EvenIfIncomplete, [Optional, DefaultParameterValue(false)] bool SetBusy);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        PropertyDescription AddPropertyDescription([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// evenIfFull defaults to false when omitted.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall)]
        void Delete([Optional, DefaultParameterValue(false)] bool evenIfFull);
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetState([In] idmQueueState Option);
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        void RemovePropertyDescription([MarshalAs(UnmanagedType.BStr), In] string Name);
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        void Save();
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        void SaveNew([Optional, MarshalAs(UnmanagedType.Struct)] object Options);
    }
}
