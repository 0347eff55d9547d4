namespace Privenex.ZaltanoAvisos.Entities
{
	/// <summary>
	///  Entity contract for Identity based entities.
	/// </summary>
	public partial interface IEntityId<EntityKey> : Privenex.ZaltanoAvisos.Entities.IEntity  where EntityKey : IEntityKey, new()
	{
		/// <summary>
		/// The new() constraint lets key instances be created generically.
		/// </summary>
		EntityKey EntityId{get; set;}
 	}
}
