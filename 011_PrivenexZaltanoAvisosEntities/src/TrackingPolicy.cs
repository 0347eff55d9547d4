using System;

namespace Privenex.ZaltanoAvisos.Entities
{
	#region TrackingPolicy Enum

	/// <summary>
	/// This enumeration defines the various session tracking options.
	/// </summary>
	[Flags]
	public enum TrackingPolicy:int
	{	
		/// <summary>
		/// When this value is specified, <see cref="EntityManager"/> will keep only unchanged objects in the series 
		/// tracker collection, objects with change will not be tracked.
		/// </summary>
		TrackingUnchanged = 0x01,
		/// <summary>
		/// When this value is specified, <see cref="EntityManager"/> will keep only object with changes in the series 
		/// tracker collection, objects without changes will not be tracked.
		/// </summary>
		TrackingChanged = 0x02
	}
	#endregion
}
