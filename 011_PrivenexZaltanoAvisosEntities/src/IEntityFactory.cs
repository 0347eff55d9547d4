using System;
using System.Reflection;




namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	/// Interface for providing a factory mechanism to create Entity instances.
	/// </summary>
	public interface IEntityFactory
	{
		/// <summary>
		/// The current Entity assemblies to consider for loading and object construction.
		/// </summary>
		Assembly CurrentEntityAssembly{get; set;}
		
		/// <summary>
		/// If an entity is found in the current context, with a fully qualified type name matching the given <code>typeString</code>, that entity instance takes precedence.
		/// </summary>
		/// <remarks>If no matches are found in the current context, then this method will resolve the Type using the type string. If that fails, <code>defaultType</code> is used.</remarks>
		/// <param name="typeString">The fully qualified type name to match.</param>
		/// <param name="defaultType">The default Type to use if no matches are found.</param>
		IEntity CreateEntity(string typeString, Type defaultType);
		
		
		/// <summary>
		///  If an entity is found in the current context, with a fully qualified <code>typeString</code> that entity type is used to create the view entity instance. 
		/// </summary>
		/// <remarks>Otherwise, this method will resolve the entity using the type string. If that fails, <code>defaultType</code> is used.</remarks>
		/// <param name="typeString">The fully qualified type name to match.</param>
		/// <param name="defaultType">The default Type to use if no matches are found.</param>
		object CreateViewEntity(string typeString, Type defaultType);
	}
}
