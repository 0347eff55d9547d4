// Stands in for Microsoft.Practices.EnterpriseLibrary.Caching (Enterprise Library), which can't be had:
// only the types the entities' IEntityCacheItem names. Nothing here caches.
namespace Microsoft.Practices.EnterpriseLibrary.Caching
{
    public enum CacheItemPriority { None = 0, Low = 1, Normal = 2, High = 3, NotRemovable = 4 }
    public interface ICacheItemExpiration { bool HasExpired(); }
    public interface ICacheItemRefreshAction { void Refresh(string removedKey, object expiredValue, int removalReason); }
}
