namespace IDMObjects {
	using System.Reflection;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a property description that is used in add-in tasks.
	/// </summary>
	/// <remarks>This type is CoClass for the PropertyDescription type.</remarks>
	[DefaultMember("Name")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("9FE16DC9-E945-11CF-B1FF-0020AF398F15")]
	[ComImport()]
	public class PropertyDescriptionClass : IFnPropertyDescriptionDual, PropertyDescription {
		
		/// <summary>
		/// Formats a Variant value for display.
		/// </summary>
		/// <param name="Value">The value that should be formatted for display.</param>
		/// <returns>Returns the formatted Variant value.</returns>
		[DispId(7)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		public virtual extern string FormatValue([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value);
		
		/// <summary>
		/// Determines whether the supplied value can be saved for a property.
		/// </summary>
		/// <param name="pValue">The value being tested for validity. If an automatic property-specific conversion is possible, the function will set this to be converted value.</param>
		/// <param name="ForSet">Indicates whether the test is being done for a Set.</param>
		/// <returns>Returns a value indicating whether the property is valid.</returns>
		[DispId(8)]
		public virtual extern System.Boolean ValidateValue([In()] [Out()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pValue, [In()] [Optional()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object ForSet);
		
		/// <summary>
		/// Retrieves extended properties.
		/// </summary>
		/// <param name="propID">The name of the property that should be retrieved.</param>
		/// <returns>Returns the specified property.</returns>
		[DispId(9)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern Property GetExtendedProperty([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object propID);
		
		/// <summary>
		/// Retrieves the state options of a property description.
		/// </summary>
		/// <param name="Option">A constant that describes the state that should be read from the property.</param>
		/// <returns>Returns a value indicating whether the specified option exists for this property description.</returns>
		[DispId(10)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = System.Runtime.CompilerServices.MethodCodeType.Runtime)]
		public virtual extern System.Boolean GetState([In()] idmPropDescState Option);
		
		/// <summary>
		/// The property name, the default member.
		/// </summary>
		[DispId(0)]
		public virtual extern string Name {
			[DispId(0)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
		}
		
		/// <summary>
		/// The type of the property's values.
		/// </summary>
		[DispId(1)]
		public virtual extern idmTypeID TypeID {
			[DispId(1)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}
		
		/// <summary>
		/// The longest value the property accepts.
		/// </summary>
		[DispId(2)]
		public virtual extern int Size {
			[DispId(2)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}
		
		/// <summary>
		/// The values a choice property can take.
		/// </summary>
		[DispId(3)]
		public virtual extern Choices Choices {
			[DispId(3)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
	}
}
