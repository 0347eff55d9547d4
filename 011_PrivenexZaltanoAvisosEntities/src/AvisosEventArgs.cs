#region Using Directives

using System;

using Privenex.ZaltanoAvisos.Entities.Validation;
using Privenex.ZaltanoAvisos.Entities;
#endregion

namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Provides data for the various column events.
	/// </summary>
	public class AvisosEventArgs : System.EventArgs
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="AvisosEventArgs"/> class.
		/// </summary>
		/// <param name="column">The column.</param>
		public AvisosEventArgs(AvisosColumn column)
		{
			// Value stays null with this constructor.
			this.column = column;
		}
		
		/// <summary>
		/// Initializes a new instance of the <see cref="AvisosEventArgs"/> class.
		/// </summary>
		/// <param name="column">The column.</param>
		/// <param name="value">The value.</param>
		public AvisosEventArgs(AvisosColumn column, object value)
		{
			this.column = column;
			// For column events, value is the old value before the change and the new value after
			// it.
			this.value = value;
		}
		
		/// <summary>
		/// Gets the column that is changing.
		/// </summary>
		public AvisosColumn Column
		{
			get 
			{
				return this.column;
			}
		}

		/// <summary>
		/// Gets the new value.
		/// </summary>
		public object Value
		{
			get 
			{
				return this.value;
			}
		}

		/// <summary>
		/// Defaults to the first AvisosColumn member.
		/// </summary>
		AvisosColumn column;
		object value;
	}
}
