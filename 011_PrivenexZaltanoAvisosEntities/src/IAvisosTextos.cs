namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Represent a strongly typed entity <see cref="IAvisosTextos"/> business entity.
	///</summary>
	public partial interface IAvisosTextos
	{
		#region Properties

			
		///<summary>
		///	The id of the entity.
		///</summary>
		int Id
		{
			get;
			set;
		}
			
		///<summary>
		///	The texto of the entity.
		///</summary>
		string Texto
		{
			get;
			set;
		}
		#endregion Properties
	
		#region Methods
		/// <summary>
		/// Creates a new object that is a copy of the current instance.
		/// </summary>
		/// <returns>
		/// A new object that is a copy of this instance.
		/// </returns>
		object Clone();
		#endregion
			
		#region Source Foreign Keys
	
		///<summary>
		///	The one-to-many collection of Avisos.
		///</summary>
		TList<Avisos> AvisosCollection
		{
			// Typed as a TList of the concrete Avisos, not IAvisos; the setter replaces the whole
			// collection.
			get;
			set;
		}

		#endregion

	}//End interface
}//End namespace
