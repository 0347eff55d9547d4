using System;
using System.Collections;

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// An core base class for all generated Entity key class.
	/// </summary>
	[Serializable()]
	[CLSCompliant(true)]
	public abstract class EntityKeyBaseCore : IEntityKey
	{
		protected EntityKeyBaseCore() { }

		public abstract void Load(IDictionary values);
		public abstract System.Collections.IDictionary ToDictionary();

		public override bool Equals(object obj)
		{
			if(obj == null || this.GetType() != obj.GetType()) 
			{
				return false;
			}
			// Keys of the same type are equal when their text forms match, so ToString must
			// include every key field.
			return (this.ToString() == obj.ToString());
		}

		public override int GetHashCode()
		{
			// The hash comes from the same text as Equals, keeping the two consistent.
			return this.ToString().GetHashCode();
		}
	}
	
	/// <summary>
	/// An abstract base class for all generated Entity key class.
	/// </summary>	
	[Serializable()]
	[CLSCompliant(true)]
	public abstract class EntityKeyBase : EntityKeyBaseCore
	{
		protected EntityKeyBase() {}
	}
}
