using System;
using System.Collections.Generic;

namespace Privenex.ZaltanoAvisos.Entities.Validation
{
	/// <summary>
	/// The rules of one entity and which of them are broken since they last ran.
	/// </summary>
	public class ValidationRules
	{
		private readonly object _target;
		private readonly List<ValidationRuleInfo> _rules = new List<ValidationRuleInfo>();
		private readonly List<ValidationRuleInfo> _broken = new List<ValidationRuleInfo>();

		public ValidationRules(object target)
		{
			_target = target;
		}

		public void AddRule(ValidationRuleHandler handler, ValidationRuleArgs args)
		{
			_rules.Add(new ValidationRuleInfo(_target, handler, args));
		}

		/// <summary>Runs the rules of one property (all when propertyName is null).</summary>
		public bool ValidateRules(string propertyName)
		{
			foreach (ValidationRuleInfo rule in _rules)
			{
				if (propertyName != null && rule.ValidationRuleArgs.PropertyName != propertyName)
					continue;
				_broken.Remove(rule);
				if (!rule.Invoke())
					_broken.Add(rule);
			}
			return IsValid;
		}

		public bool IsValid
		{
			get { return _broken.Count == 0; }
		}

		/// <summary>The descriptions of the broken rules of one property (all when null), one a line.</summary>
		public string GetErrors(string propertyName)
		{
			List<string> lines = new List<string>();
			foreach (ValidationRuleInfo rule in _broken)
				if (propertyName == null || rule.ValidationRuleArgs.PropertyName == propertyName)
					lines.Add(rule.ValidationRuleArgs.Description);
			return string.Join(Environment.NewLine, lines.ToArray());
		}
	}
}
