using System;
using System.Data;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Data.Bases
{
	/// <summary>The catalogo provider core: get and delete by code, and the reader-to-entity Fill.</summary>
	public abstract class CatalogoProviderBaseCore : EntityProviderBase<Catalogo, CatalogoKey>
	{
		public abstract bool Delete(TransactionManager transactionManager, string _idcatalogo);

		public override bool Delete(TransactionManager transactionManager, CatalogoKey key)
		{
			return Delete(transactionManager, key.Idcatalogo);
		}

		public abstract Catalogo GetByIdcatalogo(TransactionManager transactionManager, string _idcatalogo, int start, int pageLength, out int count);

		public Catalogo GetByIdcatalogo(string _idcatalogo)
		{
			return GetByIdcatalogo(null, _idcatalogo);
		}

		public Catalogo GetByIdcatalogo(TransactionManager transactionManager, string _idcatalogo)
		{
			int count;
			return GetByIdcatalogo(transactionManager, _idcatalogo, 0, int.MaxValue, out count);
		}

		public override Catalogo Get(TransactionManager transactionManager, CatalogoKey key, int start, int pageLength)
		{
			int count;
			return GetByIdcatalogo(transactionManager, key.Idcatalogo, start, pageLength, out count);
		}

		/// <summary>Reads rows (idcatalogo, descripcion, sufijoAA) from start, at most pageLength, as AvisosProviderBaseCore.Fill does.</summary>
		public static TList<Catalogo> Fill(IDataReader reader, TList<Catalogo> rows, int start, int pageLength)
		{
			NetTiersProvider currentProvider = DataRepository.Provider;
			for (int i = 0; i < start; i++)
				if (!reader.Read())
					return rows;
			for (int i = 0; i < pageLength && reader.Read(); i++)
			{
				string key = null;
				Catalogo c;
				if (currentProvider.UseEntityFactory)
				{
					key = "Catalogo|" + (string)reader[0];
					c = EntityManager.LocateOrCreate<Catalogo>(key, "Catalogo", currentProvider.EntityCreationalFactoryType, currentProvider.EnableEntityTracking);
				}
				else
					c = new Catalogo();
				if (!currentProvider.EnableEntityTracking || c.EntityState == EntityState.Added
					|| (currentProvider.CurrentLoadPolicy == LoadPolicy.PreserveChanges && c.EntityState == EntityState.Unchanged)
					|| (currentProvider.CurrentLoadPolicy == LoadPolicy.DiscardChanges && c.EntityState != EntityState.Unchanged))
				{
					c.SuppressEntityEvents = true;
					c.Idcatalogo = (string)reader[0];
					c.OriginalIdcatalogo = c.Idcatalogo;
					c.Descripcion = reader.IsDBNull(1) ? null : (string)reader[1];
					c.SufijoAa = reader.IsDBNull(2) ? null : (string)reader[2];
					c.EntityTrackingKey = key;
					c.AcceptChanges();
					c.SuppressEntityEvents = false;
				}
				rows.Add(c);
			}
			return rows;
		}

		/// <summary>A catalogue has no relation the providers load.</summary>
		public override void DeepLoad(TransactionManager transactionManager, Catalogo entity, bool deep, DeepLoadType deepLoadType, Type[] childTypes, DeepSession innerList)
		{
		}

		public override bool DeepSave(TransactionManager transactionManager, Catalogo entity, DeepSaveType deepSaveType, Type[] childTypes, DeepSession innerList)
		{
			if (entity == null)
				return false;
			Save(transactionManager, entity);
			return true;
		}
	}

	/// <summary>The catalogo provider the data layers derive from.</summary>
	public abstract class CatalogoProviderBase : CatalogoProviderBaseCore
	{
	}
}
