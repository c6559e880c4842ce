namespace IDMObjects {
	using System.Runtime.InteropServices;
	using System;
	using System.Collections;
	
	
	/// <summary>
	/// Represents a group of Permission objects.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("986DFC85-44B1-11D1-B5F5-00805FCBF45B")]
	[ComImport()]
	public class PermissionsClass : IFnPermissionsList, Permissions, IEnumerable {
		
		/// <summary>
		/// Gets an enumerator for iterating through members of the collection.
		/// </summary>
		/// <returns>An enumerator for enumerating members of the collection.</returns>
		[DispId(-4)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern System.Collections.IEnumerator GetEnumerator();

		/// <summary>
		/// Creates a new permission for a group.
		/// </summary>
		/// <param name="Grantee">The user name, group name, or ACLSID value specifies the permission grantee.</param>
		/// <param name="AccessLevel">Integer that represents the type of access, either inherited or access control entry (ACE).</param>
		[DispId(3)]
		public virtual extern void Add([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Grantee, [In()] int AccessLevel);

		/// <summary>
		/// Removes the specified member of the collection.
		/// </summary>
		/// <param name="Index">Number or text string that indicates the member of the collection to be removed.</param>
		[DispId(4)]
		public virtual extern void Remove([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

		/// <summary>
		/// Gets options relating to permission objects.
		/// </summary>
		/// <param name="Options">Permission state options.</param>
		/// <returns>If successful, returns TRUE. Returns FALSE otherwise.</returns>
		[DispId(5)]
		public virtual extern System.Boolean GetState([In()] idmPermissionState Options);

		/// <summary>
		/// Adds a permission object by name.
		/// </summary>
		/// <param name="GranteeName">The name of the group.</param>
		/// <param name="GranteeType">idmUser</param>
		/// <param name="AccessLevel">idmACLEntry</param>
		[DispId(6)]
		public virtual extern void AddByName([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string GranteeName, [In()] idmObjectType GranteeType, [In()] int AccessLevel);
	}
}
