/*
 * Rule handlers for ValidationRules: each reads the named property of the target by reflection and
 * returns true when it passes. On failure it sets the args' Description, which GetErrors later
 * reports.
 */
using System;
using System.ComponentModel;

namespace Privenex.ZaltanoAvisos.Entities.Validation
{
	/// <summary>
	/// The rules the generated entities add: a required value and a string's maximum length.
	/// </summary>
	public static class CommonRules
	{
		private static object GetValue(object target, string propertyName)
		{
			return target.GetType().GetProperty(propertyName).GetValue(target, null);
		}

		public static bool NotNull(object target, ValidationRuleArgs e)
		{
			if (GetValue(target, e.PropertyName) != null)
				return true;
			e.Description = string.Format("{0} can not be null.", e.FriendlyName);
			return false;
		}

		public static bool StringMaxLength(object target, ValidationRuleArgs e)
		{
			// The rule must be added with MaxLengthRuleArgs or this cast throws; a null string
			// passes, and with MaxLength 10 an 11-character value fails.
			int max = ((MaxLengthRuleArgs)e).MaxLength;
			string value = (string)GetValue(target, e.PropertyName);
			if (value == null || value.Length <= max)
				return true;
			e.Description = string.Format("{0} can not exceed {1} characters.", e.FriendlyName, max);
			return false;
		}

		public class MaxLengthRuleArgs : ValidationRuleArgs
		{
			public MaxLengthRuleArgs(string propertyName, string friendlyName, int maxLength) : base(propertyName, friendlyName)
			{
				MaxLength = maxLength;
			}

			public int MaxLength { get; private set; }
		}
	}
}
