/*
 * Base for the catalogue table provider, keyed by a string code. A concrete layer supplies Delete
 * by code and the paged GetByIdcatalogo. The key-based and shorter overloads all call into those
 * two. DeepSave falls back to the state-driven Save, since a catalogue has no relations to follow.
 */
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
			// Unwraps the code from the key so that both Delete paths share one implementation.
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
			// Start 0 and a page length of int.MaxValue ask for the whole result; the count is
			// dropped.
			return GetByIdcatalogo(transactionManager, _idcatalogo, 0, int.MaxValue, out count);
		}

		public override Catalogo Get(TransactionManager transactionManager, CatalogoKey key, int start, int pageLength)
		{
			int count;
			// Paging from the caller is passed through, but the count is discarded.
			return GetByIdcatalogo(transactionManager, key.Idcatalogo, start, pageLength, out count);
		}

		/// <summary>Reads rows (idcatalogo, descripcion, sufijoAA) from start, at most pageLength.</summary>
		public static TList<Catalogo> Fill(IDataReader reader, TList<Catalogo> rows, int start, int pageLength)
		{
			return Fill(reader, rows, start, pageLength, delegate(Catalogo c, IDataReader r)
			{
				// Column 0 is cast without a DBNull check, so the code in the row must never be
				// null.
				c.Idcatalogo = (string)r[0];
				// The code as read is also kept as the original, next to the editable one.
				c.OriginalIdcatalogo = c.Idcatalogo;
				c.Descripcion = r.IsDBNull(1) ? null : (string)r[1];
				c.SufijoAa = r.IsDBNull(2) ? null : (string)r[2];
			});
		}

		/// <summary>A catalogue has no relation the providers load.</summary>
		public override void DeepLoad(TransactionManager transactionManager, Catalogo entity, bool deep, DeepLoadType deepLoadType, Type[] childTypes, DeepSession innerList)
		{
		}

		public override bool DeepSave(TransactionManager transactionManager, Catalogo entity, DeepSaveType deepSaveType, Type[] childTypes, DeepSession innerList)
		{
			// A null entity saves nothing and reports false. Otherwise Save inserts, updates or
			// deletes according to EntityState, and an unchanged catalogue is left alone.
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
