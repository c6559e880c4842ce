namespace IDMObjects {
	using System.Runtime.InteropServices;
	using System;
	using System.Collections;
	
	
	/// <summary>
	/// Represents a group of Property objects.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("64271EA1-479C-11D0-B200-0020AF398F15")]
	[ComImport()]
	public class PropertiesClass : IFnPropertiesDual, Properties, IEnumerable {
		
		/// <summary>
		/// Gets an enumerator for iterating through members of the collection.
		/// </summary>
		/// <returns>An enumerator for enumerating members of the collection.</returns>
		[DispId(-4)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
	}
}
