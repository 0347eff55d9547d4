/*
 * Holds the two-part key (IdCatalogo, Idarticulo) of a CatarticulosBase row. When the key is bound
 * to an entity, it keeps that entity's key columns in step: each key setter writes the entity
 * first, then its own field. Load and ToDictionary move the key to and from a dictionary keyed by
 * the property names.
 */
#region Using Directives
using System;
using System.Collections;
using System.Text;
#endregion

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// This object represents the key for a CatarticulosBase object.
	/// </summary>
	[Serializable()]
	[CLSCompliant(true)]
	public class CatarticulosKey : EntityKeyBase
	{
		private CatarticulosBase _entity = null;
		private string _idCatalogo;
		private string _idarticulo;

		public CatarticulosKey()
		{
		}

		public CatarticulosKey(CatarticulosBase entity)
		{
			// Entity is set before the properties so their setters write the same values back to
			// the entity.
			Entity = entity;
			if (entity != null)
			{
				IdCatalogo = entity.IdCatalogo;
				Idarticulo = entity.Idarticulo;
			}
		}

		public CatarticulosKey(string _idCatalogo, string _idarticulo)
		{
			this.IdCatalogo = _idCatalogo;
			this.Idarticulo = _idarticulo;
		}

		public CatarticulosBase Entity
		{
			get { return this._entity; }
			set { this._entity = value; }
		}

		public string IdCatalogo
		{
			get { return _idCatalogo; }
			set
			{
				if (Entity != null)
					Entity.IdCatalogo = value;
				_idCatalogo = value;
			}
		}

		public string Idarticulo
		{
			get { return _idarticulo; }
			set
			{
				if (Entity != null)
					Entity.Idarticulo = value;
				_idarticulo = value;
			}
		}

		public override void Load(IDictionary values)
		{
			if (values != null)
			{
				// A null entry (a Hashtable gives null for a missing key) becomes string.Empty. A
				// DBNull entry passes the null check, and ChangeType turns it into null.
				IdCatalogo = values["IdCatalogo"] != null ? (string)EntityUtil.ChangeType(values["IdCatalogo"], typeof(string)) : string.Empty;
				Idarticulo = values["Idarticulo"] != null ? (string)EntityUtil.ChangeType(values["Idarticulo"], typeof(string)) : string.Empty;
			}
		}

		public override IDictionary ToDictionary()
		{
			IDictionary values = new Hashtable();
			values.Add("IdCatalogo", IdCatalogo);
			values.Add("Idarticulo", Idarticulo);
			return values;
		}

		public override string ToString()
		{
			StringBuilder targetString = new StringBuilder();
			targetString.Append("IdCatalogo: ").Append(_idCatalogo).Append(Environment.NewLine);
			targetString.Append("Idarticulo: ").Append(_idarticulo).Append(Environment.NewLine);
			return targetString.ToString();
		}
	}
}
