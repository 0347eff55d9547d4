/*
 * Reads the provider's settings once in Initialize, which must run before any table provider is
 * asked for. It hands those settings to each Sql table provider, which is created on first access
 * and then reused. Transactions are always reported as supported, and each CreateTransaction
 * builds a new manager on the same connection string.
 */
using System.Collections.Specialized;
using System.Configuration;
using Privenex.ZaltanoAvisos.Data.Bases;

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{
	/// <summary>
	/// The SQL Server provider: its connection (ConnectionString, else the connection string
	/// named by ConnectionStringName), UseStoredProcedure, ProviderInvariantName, and the Sql
	/// table providers built on them.
	/// </summary>
	public class SqlNetTiersProvider : NetTiersProvider
	{
		/// <summary>
		/// These four fields hold the lazily created table providers; once built, a provider keeps
		/// the settings it was given, and later changes to ConnectionString or UseStoredProcedure
		/// do not reach it.
		/// </summary>
		private SqlAvisosProvider avisosProvider;
		private SqlAvisosTextosProvider avisosTextosProvider;
		private SqlCatalogoProvider catalogoProvider;
		private SqlCatarticulosProvider catarticulosProvider;

		public string ConnectionString { get; set; }
		public bool UseStoredProcedure { get; set; }
		public string ProviderInvariantName { get; set; }

		public override void Initialize(string name, NameValueCollection config)
		{
			base.Initialize(name, config);
			ConnectionString = config["ConnectionString"];
			// An explicit ConnectionString wins; otherwise ConnectionStringName is looked up, with
			// "" standing in for a missing name so the indexer never gets null.
			if (string.IsNullOrEmpty(ConnectionString) && ConfigurationManager.ConnectionStrings[config["ConnectionStringName"] ?? ""] != null)
				ConnectionString = ConfigurationManager.ConnectionStrings[config["ConnectionStringName"]].ConnectionString;
			if (string.IsNullOrEmpty(ConnectionString))
				throw new ConfigurationErrorsException("The provider " + name + " has no ConnectionString.");
			// false is passed to Flag as the fallback value.
			UseStoredProcedure = Flag(config["UseStoredProcedure"], false);
			// Without the setting, the invariant name defaults to System.Data.SqlClient.
			ProviderInvariantName = config["ProviderInvariantName"] ?? "System.Data.SqlClient";
		}

		public override bool IsTransactionSupported
		{
			get { return true; }
		}

		public override TransactionManager CreateTransaction()
		{
			return new TransactionManager(ConnectionString);
		}

		public override AvisosProviderBase AvisosProvider
		{
			get { return avisosProvider ?? (avisosProvider = new SqlAvisosProvider(ConnectionString, UseStoredProcedure, ProviderInvariantName)); }
		}

		public override AvisosTextosProviderBase AvisosTextosProvider
		{
			get { return avisosTextosProvider ?? (avisosTextosProvider = new SqlAvisosTextosProvider(ConnectionString, UseStoredProcedure, ProviderInvariantName)); }
		}

		public override CatalogoProviderBase CatalogoProvider
		{
			get { return catalogoProvider ?? (catalogoProvider = new SqlCatalogoProvider(ConnectionString, UseStoredProcedure, ProviderInvariantName)); }
		}

		public override CatarticulosProviderBase CatarticulosProvider
		{
			get { return catarticulosProvider ?? (catarticulosProvider = new SqlCatarticulosProvider(ConnectionString, UseStoredProcedure, ProviderInvariantName)); }
		}
	}
}
