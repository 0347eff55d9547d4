using System;
using System.Collections;
using System.ComponentModel;

namespace Privenex.ZaltanoAvisos.Entities
{
	public static class EntityHelper
	{
		/// <summary>A deep copy of the entity and what it refers to, shared references kept shared.</summary>
		public static T Clone<T>(T entity) where T : ICloneableEx
		{
			return (T)entity.Clone(new Hashtable());
		}

		/// <summary>The member of the enum named by value (or by its ColumnEnum column name).</summary>
		public static TEnum GetEnumValue<TEnum>(string value) where TEnum : struct
		{
			foreach (System.Reflection.FieldInfo field in typeof(TEnum).GetFields(System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Static))
			{
				ColumnEnumAttribute column = (ColumnEnumAttribute)Attribute.GetCustomAttribute(field, typeof(ColumnEnumAttribute));
				if (string.Equals(field.Name, value, StringComparison.OrdinalIgnoreCase)
					|| (column != null && string.Equals(column.Name, value, StringComparison.OrdinalIgnoreCase)))
					return (TEnum)field.GetValue(null);
			}
			throw new ArgumentException(value + " is not a member of " + typeof(TEnum).Name);
		}
	}

	public static class EntityUtil
	{
		/// <summary>Converts a value (DBNull as null) to the type.</summary>
		public static object ChangeType(object value, Type conversionType)
		{
			if (value == null || value is DBNull)
				return null;
			return Convert.ChangeType(value, conversionType, System.Globalization.CultureInfo.InvariantCulture);
		}
	}

	/// <summary>Compares two entities by the value of one property (nulls first).</summary>
	public class EntityPropertyComparer : IComparer
	{
		private readonly string propertyName;

		public EntityPropertyComparer(string propertyName)
		{
			this.propertyName = propertyName;
		}

		public int Compare(object x, object y)
		{
			object a = x == null ? null : x.GetType().GetProperty(propertyName).GetValue(x, null);
			object b = y == null ? null : y.GetType().GetProperty(propertyName).GetValue(y, null);
			return Comparer.Default.Compare(a, b);
		}
	}
}
