#region Imports

using System;

#endregion

namespace Privenex.ZaltanoAvisos.Entities.Validation
{
	internal class ValidationRuleInfo
	{
		#region Constructors

		public ValidationRuleInfo(object target, ValidationRuleHandler handler, string propertyName)
		: this(target, handler, new ValidationRuleArgs(propertyName))
		{}

		public ValidationRuleInfo(object target, ValidationRuleHandler handler, ValidationRuleArgs args)
		{
			_target = target;
			_handler = handler;
			_args = args;

			// For example "NotNull!" followed by the args text; the name is built once here.
			_ruleName = 
				_handler.Method.Name + "!" + 
				_args.ToString();
		}
		#endregion Constructors

		#region Methods

		/// <summary>
		/// Returns true if the rule is valid.
		/// </summary>
		/// <returns>True, when the rule is valid.</returns>
		public bool Invoke()
		{
			// Returns true when the rule passes; the handler gets the target and its arguments.
			return _handler(_target, _args);
		}
		#endregion Methods

		#region Properties

		/// <summary>
		/// Returns the name of the rule.
		/// </summary>
		public string RuleName
		{
			get
			{
				return _ruleName;
			}
		}

		/// <summary>
		/// Returns the context for the rule.
		/// </summary>
		public ValidationRuleArgs ValidationRuleArgs
		{
			get
			{
				return _args;
			}
		}

		public override String ToString()
		{
			return _ruleName;
		}
		#endregion Properties

		#region Private Members

		private object _target;
		private ValidationRuleHandler _handler;
		private ValidationRuleArgs _args;
		
		// name of the rule, computed in the constructor
		private string _ruleName = string.Empty;
		#endregion Private Members
	}
}
