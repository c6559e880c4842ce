namespace IDMObjects {
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a fax printer job.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("82D942A1-050C-11D4-9264-00105A29E810")]
	[ComImport()]
	public class PrintFaxJobClass : IFnPrintFaxJobDual, PrintFaxJob {
		
		/// <summary>
		/// The Cancel method cancels the print or fax job.
		/// </summary>
		[DispId(28)]
		public virtual extern void Cancel();
	}
}
