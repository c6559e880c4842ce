namespace IDMObjects {
	using System.Runtime.InteropServices;
	using System;
	
	
	/// <summary>
	/// Represents a print or fax service for a printing device.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("90FDEC8E-F616-11D3-9261-00105A29E810")]
	[ComImport()]
	public class PrintFaxServiceClass : IFnPrintFaxServiceDual, PrintFaxService {
		
		/// <summary>
		/// Gets the total number of jobs for each print or fax queue.
		/// </summary>
		/// <returns>Returns the total number of jobs in all print or fax queues.</returns>
		[DispId(3)]
		public virtual extern System.Int16 GetTotalJobCount();
		
		/// <summary>
		/// The FilterJobs method filters the available print and fax jobs according to certain criteria and returns an ObjectSet containing these jobs.
		/// </summary>
		/// <param name="PrinterName">The printer name that should be used to filter jobs.</param>
		/// <param name="Username">The user name that should be used to filter jobs.</param>
		/// <param name="QueueType">A queue type value that specifies in which queue the filter should search for print or fax jobs.</param>
		/// <param name="JobStatus">A job status type value (idmPrintFaxJobStatusIdle, idmPrintFaxJobStatusRendering, idmPrintFaxJobStatusTransmitting, idmPrintFaxJobStatusComplete, or idmPrintFaxJobStatusUnknown) that specifies the status of the jobs.</param>
		/// <param name="Priority">A priority that should be used to filter jobs.</param>
		/// <param name="JobID">The ID of the job at which to end the filter of the jobs.</param>
		/// <param name="MaxCountJobs">The maximum number of jobs to retrieve.</param>
		/// <param name="StartJobID">The ID of the job at which to begin the filter of the jobs.</param>
		/// <returns>Returns an ObjectSet containing PrintFaxJob objects.</returns>
		[DispId(4)]
		[return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		public virtual extern ObjectSet FilterJobs([In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string PrinterName = "", [In()] [MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Username = "", [In()] idmPrintFaxQueueType QueueType = idmPrintFaxQueueType.idmPrintFaxQueueAll, [In()] idmPrintFaxJobStatusType JobStatus = idmPrintFaxJobStatusType.idmPrintFaxJobStatusUnknown, [In()] System.Int16 Priority = 10, [In()] System.Int32 JobID = 0, [In()] System.Int16 MaxCountJobs = 50, [In()] System.Int32 StartJobID = 0);
	}
}
