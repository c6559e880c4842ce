namespace IDMObjects
{
	using System.Reflection;
	using System.Runtime.InteropServices;
	using System;
	using System.Collections;

	/// <summary>
	/// Represents a group of QueueEntry objects associated with a Queue Manager object.
	/// </summary>
	/// <remarks>This type is CoClass for the QueueEntries type.</remarks>
	[DefaultMember("Item")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("C39101A2-4FEE-11D1-9773-00A0244D4F86")]
	[ComImport()]
	public class QueueEntriesClass : IFnQueueEntriesDual, QueueEntries, IEnumerable
	{
    
		/// <summary>
		/// Returns a QueueEntry object from a QueueEntries collection.
		/// </summary>
		/// <param name="Index">The index in the QueueEntries collection of the object to return.</param>
		/// <returns>A QueueEntry object from a QueueEntries collection.</returns>
		[DispId(0)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern QueueEntry Item([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
    
		/// <summary>
		/// Gets an enumerator for iterating through members of the collection.
		/// </summary>
		/// <returns>An enumerator for enumerating members of the collection.</returns>
		[DispId(-4)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
	}
}
