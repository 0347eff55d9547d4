namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Represent a strongly typed entity <see cref="ICatalogo"/> business entity.
	///</summary>
	public partial interface ICatalogo
	{
		#region Properties

			
		///<summary>
		///	The idcatalogo of the entity.
		///</summary>
		string Idcatalogo
		{
			get;
			set;
		}
		
		///<summary>
		///	The original idcatalogo of the entity.
		///</summary>
		string OriginalIdcatalogo
		{
			// Not tied to Idcatalogo by this contract; an implementation must keep or update it
			// itself.
			get;
			set;
		}
		
			
		///<summary>
		///	The descripcion of the entity.
		///</summary>
		string Descripcion
		{
			get;
			set;
		}
			
		///<summary>
		///	The SufijoAa of the entity.
		///</summary>
		string SufijoAa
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
	}//End interface
}//End namespace
