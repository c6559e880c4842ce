namespace IDMObjects {
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a published element.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("1EA627E0-7D86-11D2-9950-00805FCB0CE6")]
	[ComImport()]
	public class PublishedElementClass : IFnPubElemDual, PublishedElement {
		
		/// <summary>
		/// The GetState method queries a published element for information about its state.
		/// </summary>
		/// <param name="Option">specifies the element state to return.</param>
		/// <returns>Returns TRUE for success, or FALSE if an error occured (read the ErrorLog for details).</returns>
		[DispId(12)]
		public virtual extern System.Boolean GetState(idmPublishedElementState Option);
		
		/// <summary>
		/// The Delete method deletes a publish element.
		/// </summary>
		[DispId(13)]
		public virtual extern void Delete();
		
		/// <summary>
		/// The DoCommand method executes the verb defined by the search provider plug-ins on the publisher plug-in.
		/// </summary>
		/// <param name="Verb">The custom command to perform on the publish element.</param>
		[DispId(14)]
		public virtual extern void DoCommand([MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Verb);
		
		/// <summary>
		/// The SetStatus method sets the status of a publish element object.
		/// </summary>
		/// <param name="Option">idmPublishedElementActive or idmPublishedElementError.</param>
		/// <param name="ErrorCategory">A valid idmPublishedElementErrorCategory value. (Optional) Read only if status is idmPublishedElementError.</param>
		/// <param name="ErrorDescription">The description of the error. (Optional) Read only if status is idmPublishedElementError.</param>
		[DispId(16)]
		public virtual extern void SetStatus([In()] idmPublishedElementStatus Option, [In()] idmPublishedElementErrorCategory ErrorCategory = idmPublishedElementErrorCategory.idmPEErrorRenderingFailed, [In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ErrorDescription = "");
	}
}
