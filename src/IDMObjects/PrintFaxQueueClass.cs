namespace IDMObjects {
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a queue of print or fax jobs for a single printer.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("D0842532-010E-11D4-9264-00105A29E810")]
	[ComImport()]
	public class PrintFaxQueueClass : IFnPrintFaxQueueDual, PrintFaxQueue {
		
		/// <summary>
		/// The GetTotalJobCount method gives the total number of jobs in the system print or fax queue.
		/// </summary>
		/// <returns>Returns the total number of jobs in the system's print or fax queue.</returns>
		[DispId(10)]
		public virtual extern System.Int16 GetTotalJobCount();

		/// <summary>
		/// The FilterJobs method returns a filtered ObjectSet of print or fax jobs.
		/// </summary>
		/// <param name="Username">The user for whom to search for jobs in the system queue.</param>
		/// <param name="JobStatus">A job status used to filter the ObjectSet.</param>
		/// <param name="Priority">A priority (1-10) that is compared to jobs filtered by this method.</param>
		/// <param name="JobID">The search continues until the specified Job ID is reached or until it reaches the specified maximum number of jobs to return.</param>
		/// <param name="MaxCountJobs">The maximum number of jobs to return.</param>
		/// <param name="StartJobID">The ID at which to start the search.</param>
		/// <returns>Returns an ObjectSet containing fax PrintFaxJob objects.</returns>
		[DispId(11)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern ObjectSet FilterJobs([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Username = "", [In()] idmPrintFaxJobStatusType JobStatus = idmPrintFaxJobStatusType.idmPrintFaxJobStatusUnknown, [In()] System.Int16 Priority = 10, [In()] System.Int32 JobID = 0, [In()] System.Int16 MaxCountJobs = 50, [In()] System.Int32 StartJobID = 0);

		/// <summary>
		/// The GetTotalPagesCount method gives the total number of pages for all jobs in the system print or fax queue.
		/// </summary>
		/// <returns>Returns the total number of queued pages in the system's print queue or fax queue.</returns>
		[DispId(12)]
		public virtual extern System.Int16 GetTotalPagesCount();
	}
}
