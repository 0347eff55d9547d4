using System;
using System.Collections.Specialized;
using System.Configuration.Provider;

namespace Privenex.ZaltanoAvisos.Data.Bases
{
	/// <summary>
	/// A data provider: its settings (entity factory and tracking, load policy), its
	/// transactions and one provider per table.
	/// </summary>
	public abstract class NetTiersProvider : ProviderBase
	{
		/// <summary>
		/// Reads UseEntityFactory, EnableEntityTracking (both default true), LoadPolicy and
		/// EntityCreationalFactoryType (a type that cannot be had leaves it null: plain new()).
		/// </summary>
		public override void Initialize(string name, NameValueCollection config)
		{
			base.Initialize(name, config);
			UseEntityFactory = Flag(config["UseEntityFactory"], true);
			EnableEntityTracking = Flag(config["EnableEntityTracking"], true);
			if (!string.IsNullOrEmpty(config["LoadPolicy"]))
				CurrentLoadPolicy = (LoadPolicy)Enum.Parse(typeof(LoadPolicy), config["LoadPolicy"], true);
			if (!string.IsNullOrEmpty(config["EntityCreationalFactoryType"]))
				EntityCreationalFactoryType = Type.GetType(config["EntityCreationalFactoryType"], false);
		}

		protected static bool Flag(string value, bool defaultValue)
		{
			return string.IsNullOrEmpty(value) ? defaultValue : bool.Parse(value);
		}

		public bool UseEntityFactory { get; set; } = true;
		public bool EnableEntityTracking { get; set; } = true;
		public LoadPolicy CurrentLoadPolicy { get; set; } = LoadPolicy.DiscardChanges;
		public Type EntityCreationalFactoryType { get; set; }

		public abstract bool IsTransactionSupported { get; }
		public abstract TransactionManager CreateTransaction();

		public abstract AvisosProviderBase AvisosProvider { get; }
		public abstract AvisosTextosProviderBase AvisosTextosProvider { get; }
		public abstract CatalogoProviderBase CatalogoProvider { get; }
		public abstract CatarticulosProviderBase CatarticulosProvider { get; }
	}
}
