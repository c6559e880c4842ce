/*
 * Declares a non-extensible dual COM interface whose six calls cancel or move through a queue
 * browse set; none of them returns a value.
 */
namespace IDMObjects
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// DefaultMember makes Entry the default member, so late-bound callers that index the object
    /// without naming a member reach Entry.
    /// </summary>
    [ComImport, Guid("B103B998-0BDA-11D3-88C9-00104BCAD342"), DefaultMember("Entry"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface IFnQueueBrowseSetDual : IFnGenericObject
    {
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void Cancel();
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveFirst();
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveLast();
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveNext();
        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        void MovePrev();
        /// <summary>
        /// Index is marshalled as a VARIANT, so it may be any type COM can carry.
        /// </summary>
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall)]
        void MoveTo([In, MarshalAs(UnmanagedType.Struct)] object Index);
    }
}
