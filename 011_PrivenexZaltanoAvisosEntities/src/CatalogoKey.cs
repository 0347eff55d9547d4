/*
 * Holds a Catalogo primary key as the string Idcatalogo, optionally bound to a CatalogoBase
 * entity. Setting the key also sets the entity's Idcatalogo. Load and ToDictionary convert the key
 * to and from a dictionary.
 */
#region Using Directives
using System;
using System.Collections;
using System.Text;
using System.Xml.Serialization;
#endregion

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// This object represents the key for a CatalogoBase object.
	/// </summary>
	[Serializable()]
	[CLSCompliant(true)]
	public class CatalogoKey : EntityKeyBase
	{	
		#region Variable Declarations
		
		private CatalogoBase _entity = null;

		private string _idcatalogo;
		
		#endregion

		#region Constructors

		public CatalogoKey()
		{
		}
		
		public CatalogoKey(CatalogoBase entity)
		{
			Entity = entity;
			
			if (entity != null)
			{
					// This writes the entity's own value back into it. CatalogoBase's setter
					// returns early on an equal value, so the entity is not marked changed.
					Idcatalogo = entity.Idcatalogo;
			}
		}
		
		public CatalogoKey
			(
			string _idcatalogo
			)
		{
			this.Idcatalogo = _idcatalogo;
		}

		#endregion Constructors

		#region Properties
		
		public CatalogoBase Entity
		{
			get	{ return this._entity; }
			set	{ this._entity = value; }
		}
		
		/// <summary>
		/// Gets or Sets the Idcatalogo property
		/// </summary>
		public string Idcatalogo
		{
			get { return _idcatalogo; }
			set
			{
				// When this key is the entity's EntityId, the entity setter writes the value back
				// here once more. Its early return on an equal value ends that loop.
				if (Entity != null)
					Entity.Idcatalogo = value;
				_idcatalogo = value;
			}
		}

		#endregion Properties

		#region Methods
		
		public override void Load(System.Collections.IDictionary values)
		{
			if (values != null)
				{
					// A missing or null entry gives string.Empty, not null.
					Idcatalogo = values["Idcatalogo"] != null ? (string) EntityUtil.ChangeType(values["Idcatalogo"], typeof(string)) : string.Empty;
				}
		}
		
		public override IDictionary ToDictionary()
		{
			IDictionary values = new Hashtable();
				values.Add("Idcatalogo", Idcatalogo);
			return values;
		}

		public override string ToString()
		{
			StringBuilder targetString = new StringBuilder();
				targetString.Append("Idcatalogo: ");
				// A null id appends nothing, which leaves only the label and the newline.
				targetString.Append(_idcatalogo);
				targetString.Append(Environment.NewLine);
			return targetString.ToString();
		}
		#endregion Methods
	}
}
