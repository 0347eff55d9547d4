using System;
using System.Collections.Generic;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Keeps the tracked entities by their tracking key ("TypeName|pk1|pk2"), so that a row
	/// loaded twice gives the same instance.
	/// </summary>
	public static class EntityManager
	{
		private static readonly Dictionary<string, EntityBase> tracked = new Dictionary<string, EntityBase>();
		private static readonly object sync = new object();

		/// <summary>When false, an entity leaves the tracking as soon as it changes.</summary>
		public static bool TrackChangedEntities { get; set; } = true;

		/// <summary>
		/// The tracked entity of that key; else a new one, made by the factory type when it can be
		/// had (else new T()), and tracked under the key when enableTracking.
		/// </summary>
		public static T LocateOrCreate<T>(string key, string typeString, Type entityFactoryType, bool enableTracking) where T : EntityBase, new()
		{
			T entity = LocateEntity<T>(key, enableTracking);
			if (entity != null)
				return entity;
			IEntityFactory factory = null;
			if (entityFactoryType != null && typeof(IEntityFactory).IsAssignableFrom(entityFactoryType))
				factory = (IEntityFactory)Activator.CreateInstance(entityFactoryType);
			entity = factory != null ? factory.CreateEntity(typeString, typeof(T)) as T : null;
			if (entity == null)
				entity = new T();
			if (enableTracking)
			{
				entity.EntityTrackingKey = key;
				entity.IsEntityTracked = true;
				lock (sync)
					tracked[key] = entity;
			}
			return entity;
		}

		/// <summary>The tracked entity of that key, or null (always null when tracking is off).</summary>
		public static T LocateEntity<T>(string key, bool enableTracking) where T : EntityBase
		{
			EntityBase entity = null;
			if (enableTracking && key != null)
				lock (sync)
					tracked.TryGetValue(key, out entity);
			return entity as T;
		}

		/// <summary>Stops tracking the entity of that key; false when none was (or key is null).</summary>
		public static bool StopTracking(string key)
		{
			if (key == null)
				return false;
			EntityBase entity;
			lock (sync)
			{
				if (!tracked.TryGetValue(key, out entity))
					return false;
				tracked.Remove(key);
			}
			entity.IsEntityTracked = false;
			return true;
		}
	}

	public static class EntityLocator
	{
		/// <summary>The tracking key of a type's row: "TypeName|pk1|pk2", as EntityTrackingKey builds it.</summary>
		public static string ConstructKeyFromPkItems(Type type, params object[] pkItems)
		{
			System.Text.StringBuilder key = new System.Text.StringBuilder(type.Name);
			foreach (object item in pkItems)
				key.Append("|").Append(item);
			return key.ToString();
		}
	}
}
