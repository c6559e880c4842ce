/*
 * Wraps a creatable COM collection of Action objects. Its edit, lookup and bulk-execute calls go
 * to the native collection. Because it implements IEnumerable, managed code can walk it with
 * foreach.
 */
namespace IDMObjects
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("517E29D6-2D81-11D2-BB36-006008161DBB"), ComImport]
    public class ActionsClass : IFnActions, Actions, IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern bool ExecuteAll([In] idmFailureBehavior eFailureBehavior, [In] bool bvarNotIfSucceeded);
        /// <summary>
        /// Add and Find return int results from the native collection, and Insert and Remove
        /// address entries by an int Index, so positions cross the boundary as plain integers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int Add([In, MarshalAs(UnmanagedType.Interface)] Action pAction);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Insert([In, MarshalAs(UnmanagedType.Interface)] Action pAction, [In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int Find([In, MarshalAs(UnmanagedType.Interface)] GenericObject pObject);
        /// <summary>
        /// DispId -4 is the standard COM new-enumerator slot. The custom marshaler turns the native
        /// enumerator into an IEnumerator for managed callers, and FRestricted keeps the member
        /// from scripting clients.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef = typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
        public virtual extern IEnumerator GetEnumerator();
    }
}
