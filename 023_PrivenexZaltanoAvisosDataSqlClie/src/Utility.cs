/*
 * Picks where a provider's command runs. The plain overloads run it on the given Database. The
 * TransactionManager overloads run it inside the manager's transaction while that is open, and on
 * the manager's Database without a transaction otherwise.
 */
using System.Data;
using System.Data.Common;
using Microsoft.Practices.EnterpriseLibrary.Data;

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{
	/// <summary>Runs a provider's command on its own connection or in the manager's open transaction.</summary>
	public static class Utility
	{
		public static IDataReader ExecuteReader(Database database, DbCommand command)
		{
			return database.ExecuteReader(command);
		}

		/// <summary>
		/// A closed manager still supplies its Database, so the command runs outside any
		/// transaction rather than failing.
		/// </summary>
		public static IDataReader ExecuteReader(TransactionManager transactionManager, DbCommand command)
		{
			return transactionManager.IsOpen
				? transactionManager.Database.ExecuteReader(command, transactionManager.TransactionObject)
				: transactionManager.Database.ExecuteReader(command);
		}

		public static int ExecuteNonQuery(Database database, DbCommand command)
		{
			return database.ExecuteNonQuery(command);
		}

		public static int ExecuteNonQuery(TransactionManager transactionManager, DbCommand command)
		{
			return transactionManager.IsOpen
				? transactionManager.Database.ExecuteNonQuery(command, transactionManager.TransactionObject)
				: transactionManager.Database.ExecuteNonQuery(command);
		}
	}
}
