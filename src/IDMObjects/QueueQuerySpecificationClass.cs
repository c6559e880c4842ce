/*
 * Declares a creatable COM class for a queue query specification, whose extern methods the runtime
 * forwards to the COM object registered under the class GUID; late-bound callers reach each method
 * by its dispatch identifier instead of its name.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace IDMObjects
{
	[ComImport()]
	[DefaultMember("Filters")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("1686D177-4BF5-11D1-9770-00A0244D4F86")]
	public class QueueQuerySpecificationClass : IFnQueueQuerySpecificationDual, QueueQuerySpecification
	{
		[DispId(16)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern QueueBrowseSet Browse();
		
		[DispId(17)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Clear();
		
		[DispId(18)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int Count();
		
		/// <summary>
		/// Callers that omit arguments get idmDeleteNone, a limit of 1 result and SetBusy true; C#
		/// bakes these defaults into each call site, so changing them here only affects code
		/// compiled afterwards.
		/// </summary>
		[DispId(19)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern QueueEntries Fetch([Optional, DefaultParameterValue(idmQueueDeleteOpt.idmDeleteNone)] idmQueueDeleteOpt DeleteFlags, [Optional, DefaultParameterValue(1)] int MaxResults, [Optional, DefaultParameterValue(true)] bool SetBusy);
	}
}
