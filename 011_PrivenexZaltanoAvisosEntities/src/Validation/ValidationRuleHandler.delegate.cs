using System;

using System.Xml.Serialization;

using Privenex.ZaltanoAvisos.Entities;


namespace Privenex.ZaltanoAvisos.Entities.Validation
{
	#region ValidationRuleHandler Delegate

	/// <summary>
	/// Represents a method that will handle the validation event and will perfom the validation.
	/// </summary>
	/// <param name="target">The object that is the subject of the action.</param>
	/// <param name="e">A <see cref="ValidationRuleArgs"/>  that contains validation event data.</param>
	/// <returns>true if the property value is valid; otherwise, false.</returns>
	public delegate bool ValidationRuleHandler(object target, ValidationRuleArgs e);
	#endregion
}
