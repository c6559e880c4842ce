namespace IDMObjects {
	using System.Reflection;
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents the ObjectSet object associated with a Queue Manager object.
	/// </summary>
	[DefaultMemberAttribute("Entry")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("EF1B1D12-50CB-11D1-9774-00A0244D4F86")]
	[ComImport()]
	public class QueueBrowseSetClass : IFnQueueBrowseSetDual, QueueBrowseSet {
		
		/// <summary>
		/// Closes this ObjectSet.
		/// </summary>
		[DispId(5)]
		public virtual extern void Cancel();
		
		/// <summary>
		/// Moves the current Entry object to the first entry in the list.
		/// </summary>
		[DispId(6)]
		public virtual extern void MoveFirst();
		
		/// <summary>
		/// Moves the Entry object to the last entry in the list.
		/// </summary>
		[DispId(7)]
		public virtual extern void MoveLast();
		
		/// <summary>
		/// Moves the Entry object to the next entry in the list.
		/// </summary>
		[DispId(8)]
		public virtual extern void MoveNext();
		
		/// <summary>
		/// Moves the Entry object to the previous entry in the list.
		/// </summary>
		[DispId(9)]
		public virtual extern void MovePrev();
		
		/// <summary>
		/// Moves the Entry object to the specified entry in the list.
		/// </summary>
		/// <param name="Index">Index is treated as a number (the queue item number).</param>
		[DispId(10)]
		public virtual extern void MoveTo([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);
	}
}
