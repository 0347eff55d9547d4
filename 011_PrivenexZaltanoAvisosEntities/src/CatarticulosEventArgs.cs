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
	public class CatarticulosEventArgs : System.EventArgs
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="CatarticulosEventArgs"/> class.
		/// </summary>
		/// <param name="column">The column.</param>
		public CatarticulosEventArgs(CatarticulosColumn column)
		{
			// Value stays null with this constructor.
			this.column = column;
		}
		
		/// <summary>
		/// Initializes a new instance of the <see cref="CatarticulosEventArgs"/> class.
		/// </summary>
		/// <param name="column">The column.</param>
		/// <param name="value">The value.</param>
		public CatarticulosEventArgs(CatarticulosColumn column, object value)
		{
			this.column = column;
			// Catarticulos setters pass the old value on changing and the new value on changed.
			this.value = value;
		}
		
		/// <summary>
		/// Gets the column that is changing.
		/// </summary>
		public CatarticulosColumn Column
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

		CatarticulosColumn column;
		object value;
	}
}
