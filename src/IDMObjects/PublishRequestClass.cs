namespace IDMObjects {
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a Publish Request object.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("C02D4A12-727D-11D2-9947-00805FCB0CE6")]
	[ComImport()]
	public class PublishRequestClass : IFnPubReqDual, PublishRequest, IFnPubReq {
		
		/// <summary>
		/// The Save method saves the changes made to the properties of the publish request.
		/// </summary>
		/// <param name="Option">The property sheets that will be displayed.</param>
		[DispId(9)]
		public virtual extern void Save([In()] idmPubReqSaveOptions Option = idmPubReqSaveOptions.idmPubReqSaveWithoutUI);
		
		/// <summary>
		/// Gets and validate property value by property ID.
		/// </summary>
		/// <param name="propID">The property ID. Possible values are idmPubReqExePath, idmPubReqPriority, idmPubReqDestination, idmPubReqNtEvent.</param>
		/// <returns>Returns the property value for the specified ID.</returns>
		[DispId(10)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Property GetExtendedProperty([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object propID);
		
		/// <summary>
		/// The GetState method reads the object's state for the specified property.
		/// </summary>
		/// <param name="Option">A constant that describes which property will be read</param>
		/// <returns>Returns TRUE if the state of the object is the requested state, otherwise it returns  FALSE.</returns>
		[DispId(11)]
		public virtual extern System.Boolean GetState([In()] idmPubReqState Option);
		
		/// <summary>
		/// Shows the configuration dialog.
		/// </summary>
		/// <returns>idmDialogOK if the OK button was pressed, or idmDialogCancel if the Cancel button was pressed.</returns>
		[DispId(12)]
		public virtual extern idmDialogExit ShowPropertiesDialog();

		/// <summary>
		/// The Init method initializes a new publish request object.
		/// </summary>
		/// <param name="varPublishTemplate">The code name that represents a template.</param>
		/// <param name="Option">Val.</param>
		/// <param name="SourceMimeType">The mime type of the source item.</param>
		/// <param name="ItemId">The item ID.</param>
		/// <param name="VersionId">The version ID.</param>
		/// <param name="DefaultCkoFileName">The default file name for saving the checked-out file.</param>
		public virtual extern void Init([MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object varPublishTemplate, short Option, [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SourceMimeType, [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ItemId, [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string VersionId, [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DefaultCkoFileName);

		/// <summary>
		/// The ValidateRequiredProperties method ensures that the Destination and Priority properties are set.
		/// </summary>
		/// <param name="pbResult">TRUE if the Destination and Priority properties are valid.</param>
		public virtual extern void ValidateRequiredProperties(ref int pbResult);

		/// <summary>
		/// The GetDefCheckoutFileName method gets the default check-out file name.
		/// </summary>
		/// <param name="pbstrDefCheckoutFileName">A string that receives the path and the file name where the check-out file is saved.</param>
		public virtual extern void GetDefCheckoutFileName([MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pbstrDefCheckoutFileName);
	}
}
