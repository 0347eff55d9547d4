using System;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Entities
{
	#region AvisosEventHandler Delegate

	/// <summary>
	/// Represents the method that will handle the events of a <see cref="Avisos"/> entity.
	/// </summary>
	/// <remarks>
	/// When you create an event handler, you specify the name of the method that handles the event. To associate the event with your event handler, add an instance of the delegate to the event. The event handler is called whenever the event occurs, unless you remove the delegate. For more information about event handler delegates, see Handling and Raising Events.
	/// </remarks>
	/// <param name="sender">The source of the event (ordinarily a <see cref="Avisos"/> object).</param>
	/// <param name="e">A <see cref="AvisosEventArgs"/> that contains the event data.</param>
	public delegate void AvisosEventHandler(object sender, AvisosEventArgs e);
	#endregion AvisosEventHandler Delegate
}
