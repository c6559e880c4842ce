/*
 * Declares managed views of COM interfaces so .NET code can call an existing COM object model
 * covering published requests, property descriptions and plug-ins, permissions, object sets,
 * paging and print/fax services. Each interface is ComImport with a fixed GUID, so the runtime
 * matches it to the COM interface by that IID and calls its members through vtable slots in
 * declaration order. Interfaces marked InterfaceType 1 (InterfaceIsIUnknown) are reached only
 * through the vtable; the rest default to dual, where both the member order and the DispIds must
 * match the type library. Collections expose a DispId -4 enumerator through a custom marshaler so
 * C# foreach works over them.
 */
namespace IDMObjects
{
	using System.Reflection;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Because this interface is IUnknown-based, Init and then InvalidatePubReq occupy the first
	/// two slots after IUnknown; reordering them would make each call land on the other method.
	/// </summary>
	[ComImport]
	[TypeLibType(((short)16))]
	[Guid("AB11D1D0-79C4-11D2-994F-00805FCB0CE6")]
	[InterfaceType(((short)1))]
	public interface IFnPartnerInit
	{
		/// <summary>
		/// UnmanagedType.Struct marshals the argument as a VARIANT, so any managed value that maps
		/// to a VARIANT type can be passed.
		/// </summary>
		void Init([MarshalAs(UnmanagedType.Struct)] object varPubObj);
		void InvalidatePubReq();
	}

	/// <summary>
	/// A member without a DispId still takes a vtable slot, so the order here is the PageSize
	/// getter, then Initialize, then the Offset getter; inserting anything between them shifts
	/// every later slot.
	/// </summary>
	[ComImport]
	[TypeLibType(((short)16))]
	[InterfaceType(((short)1))]
	[Guid("75913E60-FB79-11D3-B5F6-0060081EC764")]
	public interface IFnPropDescPlugInHelper
	{
		[DispId(1)]
		int PageSize { get; }
		/// <summary>
		/// pPlug crosses as its interface pointer, while pDoc and pProp are marshaled as IDispatch,
		/// so the objects passed for them must support IDispatch.
		/// </summary>
		void Initialize([MarshalAs(UnmanagedType.Interface)] PropertyDescriptionPlugIn pPlug,
						[MarshalAs(UnmanagedType.IDispatch)] object pDoc,
						[MarshalAs(UnmanagedType.IDispatch)] object pProp);
		[DispId(3)]
		int Offset { get; }
	}

	[ComImport]
	[InterfaceType(((short)1))]
	[Guid("75913E5D-FB79-11D3-B5F6-0060081EC764")]
	public interface IFnPropertyDescriptionPlugInManager
	{
		void Initialize([MarshalAs(UnmanagedType.BStr)] string szUser,
						[MarshalAs(UnmanagedType.IDispatch)] object pDoc,
						[MarshalAs(UnmanagedType.IDispatch)] object pPropDesc);
		/// <summary>
		/// ValidateValue returns void, so a rejected value can only surface as a failed HRESULT,
		/// which interop raises as an exception in the caller.
		/// </summary>
		void ValidateValue([MarshalAs(UnmanagedType.BStr)] string Value);
		[DispId(3)]
		bool HasDefaultValue { get; }
		[DispId(4)]
		object DefaultValue
		{
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
		}
		/// <summary>
		/// The method returns nothing, so any formatted text can come back only through the ref
		/// BSTR pRtn, which is marshaled in both directions.
		/// </summary>
		void FormatValue([MarshalAs(UnmanagedType.Struct)] object Value,
						 [MarshalAs(UnmanagedType.BStr)] ref string pRtn);
		/// <summary>
		/// As with FormatValue, the message comes back through the ref BSTR rather than as a return
		/// value.
		/// </summary>
		void GetErrorString([MarshalAs(UnmanagedType.BStr)] ref string strMsg);
	}

	[ComImport]
	[TypeLibType(((short)4160))]
	[Guid("1DF31D75-0BDB-11D3-88C9-00104BCAD342")]
	public interface IFnPermissionsList : System.Collections.IEnumerable
	{
		// Method GetEnumerator
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();
		/// <summary>
		/// Add identifies the grantee by an IDispatch object plus an int access level, while
		/// AddByName identifies it by a name and an idmObjectType instead.
		/// </summary>
		[DispId(3)]
		void Add([In, MarshalAs(UnmanagedType.IDispatch)] object Grantee, [In] int AccessLevel);
		[DispId(4)]
		void Remove([In, MarshalAs(UnmanagedType.Struct)] object Index);
		[DispId(5)]
		bool GetState([In] idmPermissionState Options);
		[DispId(6)]
		void AddByName([In, MarshalAs(UnmanagedType.BStr)] string GranteeName,
					   [In] idmObjectType GranteeType,
					   [In] int AccessLevel);
	}

	[ComImport]
	[TypeLibType(((short)4176))]
	[Guid("B103B992-0BDA-11D3-88C9-00104BCAD342")]
	public interface IFnObjSetDual30 : System.Collections.IEnumerable
	{
		/// <summary>
		/// The index is a VARIANT, and the result is marshaled as an interface pointer typed as
		/// GenericObject, whereas IFnObjSetDual's indexer returns a plain IDispatch object.
		/// </summary>
		[DispId(0)]
		GenericObject this[[In, MarshalAs(UnmanagedType.Struct)] object Item]
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		[DispId(1)]
		int Count { get; }
		[DispId(2)]
		idmObjectType ObjectType { get; }
		// Method GetEnumerator
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();
		/// <summary>
		/// before and after are Optional VARIANTs; when a C# caller omits them, Type.Missing is
		/// passed and arrives as a missing-parameter VARIANT.
		/// </summary>
		[DispId(3)]
		void Add([MarshalAs(UnmanagedType.IDispatch)] object Item,
				 [Optional, MarshalAs(UnmanagedType.Struct)] object before,
				 [Optional, MarshalAs(UnmanagedType.Struct)] object after);
		[DispId(4)]
		void Remove([MarshalAs(UnmanagedType.Struct)] object Index);
	}

	[ComImport]
	[TypeLibType(((short)4176))]
	[DefaultMember("Name")]
	[Guid("B103B993-0BDA-11D3-88C9-00104BCAD342")]
	public interface IFnPropertyDescriptionDual : IFnGenericObject
	{
		[DispId(7)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string FormatValue([In, MarshalAs(UnmanagedType.Struct)] object Value);
		/// <summary>
		/// pValue is In and Out, so the callee may replace the caller's value as well as judge it;
		/// ForSet is optional and is passed as a missing VARIANT when left out.
		/// </summary>
		[DispId(8)]
		bool ValidateValue([In, Out, MarshalAs(UnmanagedType.Struct)] ref object pValue,
						   [Optional, In, MarshalAs(UnmanagedType.Struct)] object ForSet);
		/// <summary>
		/// propID is a VARIANT, and the result is cast to the Property interface.
		/// </summary>
		[DispId(9)]
		[return: MarshalAs(UnmanagedType.Interface)]
		Property GetExtendedProperty([In, MarshalAs(UnmanagedType.Struct)] object propID);
		[DispId(10)]
		bool GetState([In] idmPropDescState Option);
		/// <summary>
		/// Name is the default member (DispId 0). TypeID says how Value is typed, Size is the
		/// longest value allowed, and Choices lists the values a choice property takes.
		/// </summary>
		[DispId(0)]
		string Name
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		[DispId(1)]
		idmTypeID TypeID { get; }
		[DispId(2)]
		int Size { get; }
		[DispId(3)]
		Choices Choices
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
	}

	[ComImport]
	[TypeLibType(((short)16))]
	[InterfaceType(((short)1))]
	[Guid("6B381120-44F5-11D1-B5F5-00805FCBF45B")]
	public interface IFnPermissionsListInit
	{
		/// <summary>
		/// pUnkSecuredObject is passed as a raw IUnknown pointer, so the object does not need
		/// IDispatch support.
		/// </summary>
		void SetSecuredObject([In, MarshalAs(UnmanagedType.IUnknown)] object pUnkSecuredObject);
		void Initialize();
	}

	[ComImport]
	[TypeLibType(((short)16))]
	[InterfaceType(((short)1))]
	[Guid("C58553A0-44F9-11D1-B5F5-00805FCBF45B")]
	public interface IFnPermissionElementInit
	{
		void SetSecuredObject([In, MarshalAs(UnmanagedType.IUnknown)] object pUnkSecuredObject);
		void Initialize();
		void SetElementToken([In, MarshalAs(UnmanagedType.Struct)] object Token);
		/// <summary>
		/// Label has an explicit DispId, but this interface is IUnknown-based, so calls bind by its
		/// vtable slot after SetElementToken rather than by that number.
		/// </summary>
		[DispId(0x60010003)]
		string Label
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
	}

	[ComImport]
	[TypeLibType(((short)16))]
	[Guid("17085140-7349-11D2-9948-00805FCB0CE6")]
	[InterfaceType(((short)1))]
	public interface IFnPubReq
	{
		/// <summary>
		/// Option is a 16-bit short, not an int, so values must fit that range; the template
		/// travels as a VARIANT and the four strings as BSTRs.
		/// </summary>
		void Init([MarshalAs(UnmanagedType.Struct)] object varPublishTemplate,
				  short Option,
				  [MarshalAs(UnmanagedType.BStr)] string SourceMimeType,
				  [MarshalAs(UnmanagedType.BStr)] string ItemId,
				  [MarshalAs(UnmanagedType.BStr)] string VersionId,
				  [MarshalAs(UnmanagedType.BStr)] string DefaultCkoFileName);
		/// <summary>
		/// pbResult is an int passed by reference rather than a bool, so the outcome is written
		/// into the caller's variable.
		/// </summary>
		void ValidateRequiredProperties(ref int pbResult);
		void GetDefCheckoutFileName([MarshalAs(UnmanagedType.BStr)] ref string pbstrDefCheckoutFileName);
	}

	[ComImport]
	[TypeLibType(((short)16))]
	[Guid("DE86AE65-148F-11D4-B5FC-0060081EC764")]
	[InterfaceType(((short)1))]
	public interface IFnPlugChoice
	{
		/// <summary>
		/// Value has only a setter, so managed code can assign a VARIANT through this interface but
		/// cannot read it back.
		/// </summary>
		[DispId(1)]
		object Value
		{
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}
	}

	[ComImport]
	[TypeLibType(((short)4176))]
	[Guid("390964D9-0BDA-11D3-88C9-00104BCAD342")]
	public interface IFnPropertiesDual : System.Collections.IEnumerable
	{
		// Method GetEnumerator
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();
	}

	[ComImport]
	[DefaultMember("Value")]
	[TypeLibType(((short)4176))]
	[Guid("390964D8-0BDA-11D3-88C9-00104BCAD342")]
	public interface IFnPropertyDual : IFnGenericObject
	{
		[DispId(7)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string FormatValue();
		/// <summary>
		/// Value is the default member (DispId 0) and is carried as a VARIANT.
		/// </summary>
		[DispId(0)]
		object Value
		{
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			// The setter marshals the assigned value in as a VARIANT, matching the getter's return
			// type.
			[param: In, MarshalAs(UnmanagedType.Struct)]
			set;
		}
		[DispId(1)]
		string Name
		{
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
	}

	[ComImport]
	[TypeLibType(((short)4176))]
	[Guid("390964DC-0BDA-11D3-88C9-00104BCAD342")]
	public interface IFnPropertyDescriptionsDual : System.Collections.IEnumerable
	{
		// Method GetEnumerator
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();
	}

	[ComImport]
	[DefaultMember("Size")]
	[TypeLibType(((short)4176))]
	[Guid("B103B99F-0BDA-11D3-88C9-00104BCAD342")]
	public interface IFnPagingDual
	{
		/// <summary>
		/// The default idmForward is compiled into each call site, so NextPage(key) and
		/// PrevPage(key) both send idmForward unless the caller passes another option.
		/// </summary>
		[DispId(1)]
		void NextPage([In, MarshalAs(UnmanagedType.Struct)] object startKey,
					  [In] idmPagingOptions lOptions = idmPagingOptions.idmForward);
		[DispId(2)]
		void PrevPage([In, MarshalAs(UnmanagedType.Struct)] object startKey,
					  [In] idmPagingOptions lOptions = idmPagingOptions.idmForward);
	}

	[ComImport]
	[TypeLibType(((short)4160))]
	[Guid("8B630B81-AC29-11D2-8809-00805FCB9CF8")]
	public interface IFnPrintCommand : IFnCommand
	{
		/// <summary>
		/// The IFnPrintCommand members use DispIds 1 to 6 and then 13; keep them as declared, since
		/// late-bound callers look members up by these numbers.
		/// </summary>
		[DispId(1)]
		int ExecuteFirst([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
		[DispId(2)]
		int ExecuteFinal([MarshalAs(UnmanagedType.Interface)] Action pParentAction);
		[DispId(3)]
		bool OnSelect();
		[DispId(4)]
		bool OnDeselect();
		/// <summary>
		/// hParentWnd is an int that defaults to 0 when the caller passes no parent window handle.
		/// </summary>
		[DispId(5)]
		void ShowOptionsDialog([In] bool bModal, [In] int hParentWnd = 0);
		[DispId(6)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ProblemDescription Validate([In, MarshalAs(UnmanagedType.Interface)] Action pParentAction);
		[DispId(13)]
		bool GetState([In] idmCommandState State);
	}

	[ComImport]
	[TypeLibType(((short)4176))]
	[Guid("90FDEC8D-F616-11D3-9261-00105A29E810")]
	public interface IFnPrintFaxServiceDual : IFnGenericObject
	{
		[DispId(3)]
		short GetTotalJobCount();
		/// <summary>
		/// The defaults are baked into callers at compile time: FilterJobs() sends empty
		/// PrinterName and Username, all queues, unknown status, Priority 10, JobID 0, MaxCountJobs
		/// 50 and StartJobID 0, and changing them here affects only rebuilt callers.
		/// </summary>
		[DispId(4)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ObjectSet FilterJobs([In, MarshalAs(UnmanagedType.BStr)] string PrinterName = "",
							 [In, MarshalAs(UnmanagedType.BStr)] string Username = "",
							 [In] idmPrintFaxQueueType QueueType = idmPrintFaxQueueType.idmPrintFaxQueueAll,
							 [In] idmPrintFaxJobStatusType JobStatus = idmPrintFaxJobStatusType.idmPrintFaxJobStatusUnknown,
							 [In] short Priority = 10,
							 [In] int JobID = 0,
							 [In] short MaxCountJobs = 50,
							 [In] int StartJobID = 0);
	}

	[ComImport]
	[TypeLibType(((short)4176))]
	[Guid("D0842531-010E-11D4-9264-00105A29E810")]
	public interface IFnPrintFaxQueueDual : IFnGenericObject
	{
		[DispId(10)]
		short GetTotalJobCount();
		/// <summary>
		/// Same defaults as the service-level FilterJobs, minus PrinterName and QueueType, so a
		/// bare call sends an empty Username, Priority 10 and MaxCountJobs 50.
		/// </summary>
		[DispId(11)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ObjectSet FilterJobs([In, MarshalAs(UnmanagedType.BStr)] string Username = "",
							 [In] idmPrintFaxJobStatusType JobStatus = idmPrintFaxJobStatusType.idmPrintFaxJobStatusUnknown,
							 [In] short Priority = 10,
							 [In] int JobID = 0,
							 [In] short MaxCountJobs = 50,
							 [In] int StartJobID = 0);
		/// <summary>
		/// The page total is returned as a 16-bit short, like GetTotalJobCount.
		/// </summary>
		[DispId(12)]
		short GetTotalPagesCount();
	}

	[ComImport]
	[TypeLibType(((short)4176))]
	[Guid("82D942A0-050C-11D4-9264-00105A29E810")]
	public interface IFnPrintFaxJobDual : IFnGenericObject
	{
		[DispId(28)]
		void Cancel();
	}

	/// <summary>
	/// This interface joins IFnGenericObject with IEnumerable, so an object set can be treated as a
	/// generic object and enumerated with foreach.
	/// </summary>
	[ComImport]
	[TypeLibType(((short)4176))]
	[Guid("F8AE7B60-C470-11D3-BE2D-0050047CD1CA")]
	public interface IFnObjSetDual : IFnGenericObject, System.Collections.IEnumerable
	{
		// Method GetEnumerator
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		new System.Collections.IEnumerator GetEnumerator();
		/// <summary>
		/// Add and Remove have the same shape and DispIds as in IFnObjSetDual30.
		/// </summary>
		[DispId(3)]
		void Add([MarshalAs(UnmanagedType.IDispatch)] object Item,
				 [Optional, MarshalAs(UnmanagedType.Struct)] object before,
				 [Optional, MarshalAs(UnmanagedType.Struct)] object after);
		[DispId(4)]
		void Remove([MarshalAs(UnmanagedType.Struct)] object Index);
		/// <summary>
		/// DispId 0 makes Item the default member, so VB can write set(i). Positions run from 1 to
		/// Count.
		/// </summary>
		[DispId(0)]
		object this[[In, MarshalAs(UnmanagedType.Struct)] object Index]
		{
			[return: MarshalAs(UnmanagedType.IDispatch)]
			get;
		}
		[DispId(1)]
		int Count { get; }
	}

	[ComImport]
	[TypeLibType(((short)4160))]
	[Guid("1EA627DF-7D86-11D2-9950-00805FCB0CE6")]
	public interface IFnPubElemDual : IFnGenericObject
	{
		[DispId(12)]
		bool GetState(idmPublishedElementState Option);
		[DispId(13)]
		void Delete();
		[DispId(14)]
		void DoCommand([MarshalAs(UnmanagedType.BStr)] string Verb);
		/// <summary>
		/// A call such as SetStatus(option) still sends ErrorCategory idmPEErrorRenderingFailed and
		/// an empty ErrorDescription, because those defaults are filled in by the compiler.
		/// </summary>
		[DispId(16)]
		void SetStatus([In] idmPublishedElementStatus Option,
					   [In] idmPublishedElementErrorCategory ErrorCategory = idmPublishedElementErrorCategory.idmPEErrorRenderingFailed,
					   [In, MarshalAs(UnmanagedType.BStr)] string ErrorDescription = "");
	}
}
