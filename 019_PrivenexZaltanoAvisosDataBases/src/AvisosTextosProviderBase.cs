using System;
using System.Data;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Data.Bases
{
	/// <summary>
	/// The AvisosTextos provider core: get and delete by id, Fill, and the deep load and save of
	/// the Avisos that point at a text (its AvisosCollection).
	/// </summary>
	public abstract class AvisosTextosProviderBaseCore : EntityProviderBase<AvisosTextos, AvisosTextosKey>
	{
		public abstract bool Delete(TransactionManager transactionManager, int _id);

		public override bool Delete(TransactionManager transactionManager, AvisosTextosKey key)
		{
			return Delete(transactionManager, key.Id);
		}

		public abstract AvisosTextos GetById(TransactionManager transactionManager, int _id, int start, int pageLength, out int count);

		public AvisosTextos GetById(int _id)
		{
			return GetById(null, _id);
		}

		public AvisosTextos GetById(TransactionManager transactionManager, int _id)
		{
			int count;
			return GetById(transactionManager, _id, 0, int.MaxValue, out count);
		}

		public override AvisosTextos Get(TransactionManager transactionManager, AvisosTextosKey key, int start, int pageLength)
		{
			int count;
			return GetById(transactionManager, key.Id, start, pageLength, out count);
		}

		/// <summary>Reads rows (id, texto) from start, at most pageLength.</summary>
		public static TList<AvisosTextos> Fill(IDataReader reader, TList<AvisosTextos> rows, int start, int pageLength)
		{
			return Fill(reader, rows, start, pageLength, delegate(AvisosTextos c, IDataReader r)
			{
				c.Id = (int)r[0];
				c.Texto = r.IsDBNull(1) ? null : (string)r[1];
			});
		}

		/// <summary>Loads the Avisos of the text into AvisosCollection (and, when deep, their own relations).</summary>
		public override void DeepLoad(TransactionManager transactionManager, AvisosTextos entity, bool deep, DeepLoadType deepLoadType, Type[] childTypes, DeepSession innerList)
		{
			if (entity == null || innerList.SkipChildren)
				return;
			if (CanDeepLoad(entity, "Avisos|AvisosCollection", deepLoadType, innerList))
			{
				entity.AvisosCollection = DataRepository.AvisosProvider.GetByIdAvisosTextos(transactionManager, entity.Id);
				if (deep)
					foreach (Avisos aviso in entity.AvisosCollection)
					{
						aviso.IdAvisosTextosSource = entity;
						DataRepository.AvisosProvider.DeepLoad(transactionManager, aviso, deep, deepLoadType, childTypes, innerList);
					}
			}
		}

		/// <summary>Saves the text, then its Avisos pointed at the text's id.</summary>
		public override bool DeepSave(TransactionManager transactionManager, AvisosTextos entity, DeepSaveType deepSaveType, Type[] childTypes, DeepSession innerList)
		{
			if (entity == null)
				return false;
			if (!entity.IsDeleted)
				Save(transactionManager, entity);
			if (CanDeepSave(entity, "Avisos|AvisosCollection", deepSaveType, innerList))
				foreach (Avisos aviso in entity.AvisosCollection)
				{
					if (aviso.IdAvisosTextos != entity.Id)
						aviso.IdAvisosTextos = entity.Id;
					DataRepository.AvisosProvider.Save(transactionManager, aviso);
				}
			if (entity.IsDeleted)
				Save(transactionManager, entity);
			return true;
		}
	}

	/// <summary>The AvisosTextos provider the data layers derive from.</summary>
	public abstract class AvisosTextosProviderBase : AvisosTextosProviderBaseCore
	{
	}
}
