namespace IDMObjects
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System;

	/// <summary>
	/// Defines the operations that are performed on a document to obtain properties.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("6F78C9C6-0509-11D4-B5FA-0060081EC764")]
	[ComImport()]
	public interface PropertyDescriptionPlugIn
	{
		/// <summary>
		/// An accessor function for default property.
		/// </summary>
		[DispId(1)]
		string this[[MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc, int Index] 
		{
			// The getter repeats the indexer's DispId(1) so that calls made through IDispatch and
			// calls made through the dual vtable reach the same member, and changing either id
			// would split them. The interface is declared with ComImport, so the accessor has no
			// managed body, and InternalCall leaves its implementation to the runtime's COM
			// interop layer. The returned BSTR is converted into a managed string. The indexer
			// takes a document, a property description and an integer index, all three required on
			// every read. Only a getter is declared, so callers can read values through this
			// indexer but never assign them. Adding a setter or reordering members here would
			// shift the vtable slots of every method below it, since a dual interface binds them
			// by position.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// The get_DefaultValue method returns the default value of a property.
		/// </summary>
		/// <param name="Doc">Specifies a valid document object.</param>
		/// <param name="PropDesc">Specifies an IPropertyDescriptionDual object.</param>
		/// <returns>Returns a Variant value that represents the default value of the property specified in the PropDesc parameter.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_DefaultValue([MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc);

		/// <summary>
		/// The get_ErrorDescription method retrieves an error description for a property in a specific PropertyDescription object.
		/// </summary>
		/// <param name="Doc">Specifies a valid document object.</param>
		/// <param name="PropDesc">Specifies an IPropertyDescriptionDual object.</param>
		/// <returns>Returns a BSTR containing the error description of a property.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(3)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_ErrorDescription([MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc);

		/// <summary>
		/// The ValidateValue method validates a new value for a property.
		/// </summary>
		/// <param name="Doc">Specifies a valid document object.</param>
		/// <param name="PropDesc">Specifies an IPropertyDescriptionDual object.</param>
		/// <param name="Value">The value intended for validation.</param>
		/// <param name="IsValid">A bool value filled by this function that indicates whether the new value is valid.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(4)]
		void ValidateValue([MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc, [MarshalAs(UnmanagedType.BStr)] string Value, ref bool IsValid);

		/// <summary>
		/// The PagePrefetch method prefetches a page of values.
		/// </summary>
		/// <param name="Doc">Specifies a valid document object.</param>
		/// <param name="PropDesc">Specifies an IPropertyDescriptionDual object.</param>
		/// <param name="Key">Specifies a key to use for fetching.</param>
		/// <param name="KeyType">A valid KeyType. This can be one of: idmPropPlugKeyFirst, idmPropPlugKeySpecific, idmPropPlugKeyNext, or idmPropPlugKeyLast.</param>
		/// <param name="PageSize">The number of items to fetch.</param>
		/// <returns>An integer that represents the number of items that were fetched.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(5)]
		int PagePrefetch([MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc, [MarshalAs(UnmanagedType.Struct)] object Key, idmPropPlugKeyType KeyType, int PageSize);

		/// <summary>
		/// The FormatValue method formats a property value for display.
		/// </summary>
		/// <param name="Doc">Specifies a valid document object.</param>
		/// <param name="PropDesc">Specifies an IPropertyDescriptionDual object.</param>
		/// <param name="ValueIn">Source value to be formatted.</param>
		/// <returns>A BSTR that provides the formatted property value.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(6)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string FormatValue([MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc, [MarshalAs(UnmanagedType.Struct)] object ValueIn);

		/// <summary>
		/// The get_FetchCount method gets the number of values that are fetched with PagePrefetch.
		/// </summary>
		/// <param name="Doc">Specifies a valid document object.</param>
		/// <param name="PropDesc">Specifies an IPropertyDescriptionDual object.</param>
		/// <returns>An integer value that specifies the number of values that are typically fetched when you call PagePrefetch.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(7)]
		int get_FetchCount([MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc);

		/// <summary>
		/// The get_HasDefaultValue method indicates whether the property has a default value.
		/// </summary>
		/// <param name="Doc">Specifies a valid document object.</param>
		/// <param name="PropDesc">Specifies an IPropertyDescriptionDual object.</param>
		/// <returns>If the object has a default value, this method returns TRUE or throws an error.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[DispId(8)]
		bool get_HasDefaultValue([MarshalAs(UnmanagedType.IDispatch)] object Doc, [MarshalAs(UnmanagedType.IDispatch)] object PropDesc);
	}
}
