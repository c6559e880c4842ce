namespace IDMObjects
{
	using System.Reflection;
	using System.Runtime.InteropServices;
	using System;

	/// <summary>
	/// Represents an entry in a Queue Manager queue.
	/// </summary>
	/// <remarks>This type is CoClass for the QueueEntry type.</remarks>
	[DefaultMember("Properties")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("B82DC2C5-50A8-11D1-9774-00A0244D4F86")]
	[ComImport()]
	public class QueueEntryClass : IFnQueueEntryDual, QueueEntry
	{
    
		/// <summary>
		/// The Clear method allows you to reuse a given QueueEntry object.
		/// </summary>
		[DispId(5)]
		public virtual extern void Clear();
    
		/// <summary>
		/// The Delete method deletes an entry from a queue.
		/// </summary>
		[DispId(6)]
		public virtual extern void Delete();
    
		/// <summary>
		/// The Insert method inserts a queue entry (that was passed in by reference) into the queue specified by the Queue parameter.
		/// </summary>
		[DispId(7)]
		public virtual extern void Insert();
    
		/// <summary>
		/// The MakeReadWrite method assigns both a temporary and permanent entry handle to an open queue entry and calls UnlockQueue.
		/// </summary>
		[DispId(8)]
		public virtual extern void MakeReadWrite();
    
		/// <summary>
		/// The Update method updates an existing queue entry in a queue.
		/// </summary>
		/// <param name="UpdateBusy">If TRUE, Update will update the queue entry's Busy attribute in the queue.</param>
		/// <returns>TRUE if the update is successful, otherwise it returns FALSE.</returns>
		[DispId(9)]
		public virtual extern System.Boolean Update([Optional()] [DefaultParameterValue(false)] System.Boolean UpdateBusy);
	}
}
