namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Represent a strongly typed entity <see cref="IAvisos"/> business entity.
	///</summary>
	public partial interface IAvisos
	{
		#region Properties

			
		///<summary>
		///	The id of the entity.
		///</summary>
		int Id
		{
			// Non-nullable; an unset value reads as 0.
			get;
			set;
		}
			
		///<summary>
		///	The catalogo of the entity.
		///</summary>
		string Catalogo
		{
			get;
			set;
		}
			
		///<summary>
		///	The articulo of the entity.
		///</summary>
		string Articulo
		{
			get;
			set;
		}
			
		///<summary>
		///	The ncm of the entity.
		///</summary>
		string Ncm
		{
			get;
			set;
		}
			
		///<summary>
		///	The Paisorigen of the entity.
		///</summary>
		string Paisorigen
		{
			get;
			set;
		}
			
		///<summary>
		///	The IdAvisosTextos of the entity.
		///</summary>
		int? IdAvisosTextos
		{
			// Nullable, unlike Id, so a notice can exist without a linked text entry.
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
	}//End interface
}//End namespace
