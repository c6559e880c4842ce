namespace IDMObjects
{
	/// <summary>
	/// Defines delay and timeout settings for queues.
	/// </summary>
	public abstract class QueueConstants
	{
    
		/// <summary>
		/// Default non-delay between retries (queue.ini).
		/// </summary>
		public const int idmQueueNoDelay = 1;
    
		/// <summary>
		/// Default never gives up (queue.ini).
		/// </summary>
		public const int idmQueueNoTimeOut = 2;
    
		/// <summary>
		/// Queue entry is delayed to be processed at the current time with no timeout.
		/// </summary>
		public const int idmQueueCurrentTime = 3;
	}
}
