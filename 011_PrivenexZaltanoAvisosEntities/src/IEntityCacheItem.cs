using System;
using Microsoft.Practices.EnterpriseLibrary.Caching;


namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Provides localized representation of the user defined entity cache configuration items.
	/// </summary>
	internal partial interface IEntityCacheItem
	{
		/// <summary>
		/// Provides the time after which the cache item should expire.
		/// </summary>
		TimeSpan EntityCacheDuration 
		{
			// Relative span, counted from when the item is cached.
			get;
			set;
		}
		
		/// <summary>
		/// Gets or Sets the EntityCacheItemPriority for the current context.
		/// </summary>
		CacheItemPriority EntityCacheItemPriority
		{	
			// Enterprise Library priority, used to choose which items are scavenged first.
			set;
			get;
		}
		
		/// <summary>
		/// ICacheItemExpiration  for this context, Gets or Sets.
		/// </summary>
		ICacheItemExpiration EntityCacheItemExpiration
		{
			set;
			get;
		}
		
		/// <summary>
		/// ICacheItemRefreshAction for this context, gets or sets.
		/// </summary>
		ICacheItemRefreshAction EntityCacheItemRefreshAction
		{
			// Invoked by Enterprise Library when the item leaves the cache.
			set;
			get;
		}

	}
}
