using System;
using System.Collections;

using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// AvisosTextoskey
	/// </summary>	
	[Serializable]
	[CLSCompliant(true)]
	public class AvisosTextosKey : EntityKeyBase
	{	
		#region Constructors

		public AvisosTextosKey()
		{}
		
		public AvisosTextosKey( AvisosTextosBase entity )
		{
			// The entity is linked before Id is set, so the write-back to the entity below is a
			// no-op for an unchanged Id.
			Entity = entity;
			if( entity != null )
			{
				this.Id = entity.Id;
			}
		}



		public AvisosTextosKey(int _id)
		{
			this.Id = _id;
		}



		#endregion Constructors
		
		#region Properties
		
		///<summary>
		/// 
		///</summary>
		public AvisosTextosBase Entity
		{
			get{ return _entity; }
			set{ _entity = value; }
		}
	
		#endregion
		
		#region Source Instance Property
		
		private AvisosTextosBase _entity;

		///<summary>
		/// 
		///</summary>
		public int Id
		{
			get { return _id; }
			
			set
			{
				if( Entity != null )
				{
					// Changing the key's Id also changes the linked entity's Id, which marks it
					// Changed and raises its change events.
					Entity.Id = value;
				}
				_id = value;
			}
		}
		#endregion Source Instance Property

		#region Method

		///<summary>
		/// Loads the key from values.
		///</summary>
		public override void Load(System.Collections.IDictionary values)
		{
			if(values != null )
			{
				// A missing or null "Id" entry sets the Id to 0; a non-null value must be
				// convertible to int.
				Id = ( values["Id"] != null ) ?		(int) EntityUtil.ChangeType(values["Id"], typeof(int) )	: (int)0;
			}
		}

		///<summary>
		/// Converts the key into an HashTable.
		///</summary>
		public override System.Collections.IDictionary ToDictionary()
		{
			IDictionary values = new System.Collections.Hashtable();

			values.Add("Id", this.Id);

			return values;
		}

		///<summary>
		/// Provides a string that represents the current object.
		///</summary>
		public override string ToString()
		{
			// This text drives Equals and GetHashCode in the base class, so changing its format
			// changes key equality. For Id 7 it is "Id: 7" followed by a line break.
			return string.Format
			(	
				"Id: {0}{1}",
				this.Id, System.Environment.NewLine
			);
		}
		#endregion
		
		#region Source Variables

		private int _id;

		#endregion Source Variables
	}//End class
} // end namespace
