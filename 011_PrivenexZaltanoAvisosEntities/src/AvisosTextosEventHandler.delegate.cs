using System;
using Privenex.ZaltanoAvisos.Entities;

namespace Privenex.ZaltanoAvisos.Entities
{
	#region AvisosTextosEventHandler Delegate

	/// <summary>
	/// Represents the method that will handle the events of a <see cref="AvisosTextos"/> entity.
	/// </summary>
	/// <remarks>
	/// When you create an event handler, you specify the name of the method that handles the event. To associate the event with your event handler, add an instance of the delegate to the event. The event handler is called whenever the event occurs, unless you remove the delegate. For more information about event handler delegates, see Handling and Raising Events.
	/// </remarks>
	/// <param name="sender">The source of the event (ordinarily a <see cref="AvisosTextos"/> object).</param>
	/// <param name="e">A <see cref="AvisosTextosEventArgs"/> that contains the event data.</param>
	public delegate void AvisosTextosEventHandler(object sender, AvisosTextosEventArgs e);
	#endregion AvisosTextosEventHandler Delegate
}
