namespace IDMObjects {
	using System.Reflection;
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a Queue Manager object.
	/// </summary>
	[DefaultMemberAttribute("PathName")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("CBE87601-40FD-11D1-975E-00A0244D4F86")]
	[ComImport()]
	public class QueueClass : IFnQueueDual, Queue {
		
		/// <summary>
		/// Creates a QueueEntry object that is empty but otherwise properly initialized as an open file handle in the queue.
		/// </summary>
		/// <returns>An empty QueueEntry object.</returns>
		[DispId(9)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern QueueEntry CreateEmptyEntry();
		
		/// <summary>
		/// The CreateQuerySpecification method creates a QueueQuerySpecification that you can fill in and pass to the QueryQueue method of a QueueEntries object.
		/// </summary>
		/// <returns>An empty QueueQuerySpecification object that can be used by another method.</returns>
		[DispId(10)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern QueueQuerySpecification CreateQuerySpecification();
		
		/// <summary>
		/// The Empty method removes all entries and the queue properties from the queue.
		/// </summary>
		/// <param name="EvenIfBusy">If TRUE, Empty will empty the queue even if some entries are busy.</param>
		[DispId(11)]
		public virtual extern void Empty([Optional()] [DefaultParameterValue(false)] System.Boolean EvenIfBusy);
		
		/// <summary>
		/// The GetEntryFromId method gets a particular entry from a queue based on the product-unique ID of the queue entry, which is stored as a string in EntryId.
		/// </summary>
		/// <param name="EntryId">The product-unique entry ID.</param>
		/// <param name="EvenIfBusy">Busy queue entries normally will not be returned but you can use this parameter to get a busy queue entry from the queue.</param>
		/// <param name="EvenIfIncomplete">If TRUE, GetEntryFromId will return an entry that is in the queue but has not yet been completely added.</param>
		/// <param name="SetBusy">If TRUE, the Busy attribute for the entry returned will be set to TRUE.</param>
		/// <returns>Normally, this method returns the queue entry specified by EntryId. If no queue entry exists with the product-unique ID specified by EntryId, then GetEntryFromId returns Nothing.</returns>
		[DispId(12)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern QueueEntry GetEntryFromId([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string EntryId, [Optional()] [DefaultParameterValue(false)] System.Boolean EvenIfBusy, [Optional()] [DefaultParameterValue(false)] System.Boolean EvenIfIncomplete, [Optional()] [DefaultParameterValue(false)] System.Boolean SetBusy);
		
		/// <summary>
		/// The AddPropertyDescription method adds a PropertyDescription object to this queue.
		/// </summary>
		/// <param name="Name">The name of the new PropertyDescription object to add.</param>
		/// <returns>The new PropertyDescription object to add.</returns>
		[DispId(13)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern PropertyDescription AddPropertyDescription([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		
		/// <summary>
		/// The Delete method deletes this queue.
		/// </summary>
		/// <param name="evenIfFull">If TRUE, Delete will delete the queue even if the queue contains some entries.</param>
		[DispId(14)]
		public virtual extern void Delete([Optional()] [DefaultParameterValue(false)] System.Boolean evenIfFull);
		
		/// <summary>
		/// The GetState method obtains a Queue object's status information.
		/// </summary>
		/// <param name="Option">A constant that describes which state to get.</param>
		/// <returns>TRUE if the queue has the specified state, otherwise it returns FALSE.</returns>
		[DispId(15)]
		public virtual extern System.Boolean GetState([In()] idmQueueState Option);
		
		/// <summary>
		/// The RemovePropertyDescription method removes a specified PropertyDescription object from the queue.
		/// </summary>
		/// <param name="Name">The name of the PropertyDescription object to remove.</param>
		[DispId(16)]
		public virtual extern void RemovePropertyDescription([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		
		/// <summary>
		/// The Save method saves the Queue object based on a known queue name and path.
		/// </summary>
		[DispId(17)]
		public virtual extern void Save();
		
		/// <summary>
		/// The SaveNew method saves the Queue object based on known options or prompts the user for new options.
		/// </summary>
		/// <param name="Options">An array of Variant values containing the default queue creation options.</param>
		[DispId(18)]
		public virtual extern void SaveNew([Optional()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Options);
	}
}
