/*
 * Holds an Avisos primary key as an int Id, optionally bound to an AvisosBase entity so that
 * setting Id also writes the value into that entity. Load and ToDictionary convert the key to and
 * from a dictionary under the name "Id".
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
	/// This object represents the key for a AvisosBase object.
	/// </summary>
	[Serializable()]
	[CLSCompliant(true)]
	public class AvisosKey : EntityKeyBase
	{	
		#region Variable Declarations
		
		private AvisosBase _entity = null;

		private int _id;
		#endregion

		#region Constructors

		public AvisosKey()
		{
		}
		
		public AvisosKey(AvisosBase entity)
		{
			// Entity is set first, so the Id assignment below writes the entity's own Id back into
			// it.
			Entity = entity;
			
			if (entity != null)
			{
					Id = entity.Id;
			}
		}
		
		public AvisosKey
			(
			int _id
			)
		{
			this.Id = _id;
		}

		#endregion Constructors

		#region Properties
		
		public AvisosBase Entity
		{
			get	{ return this._entity; }
			set	{ this._entity = value; }
		}
		
		/// <summary>
		/// Gets or Sets the Id property
		/// </summary>
		public int Id
		{
			get { return _id; }
			set
			{
				if (Entity != null)
					Entity.Id = value;
				_id = value;
			}
		}

		#endregion Properties

		#region Methods
		
		public override void Load(System.Collections.IDictionary values)
		{
			if (values != null)
				{
					// A missing or null "Id" entry gives 0. Any other value goes through
					// EntityUtil.ChangeType before the cast.
					Id = values["Id"] != null ? (int) EntityUtil.ChangeType(values["Id"], typeof(int)) : (int)0;
				}
		}
		
		public override IDictionary ToDictionary()
		{
			IDictionary values = new Hashtable();
				values.Add("Id", Id);
			return values;
		}

		public override string ToString()
		{
			StringBuilder targetString = new StringBuilder();
				targetString.Append("Id: ");
				// For Id 42 this produces "Id: 42" followed by a newline.
				targetString.Append(_id);
				targetString.Append(Environment.NewLine);
			return targetString.ToString();
		}
		#endregion Methods
	}
}
