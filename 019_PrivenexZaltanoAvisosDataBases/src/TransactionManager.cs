/*
 * Holds one SqlDatabase built from the connection string, plus at most one open connection and its
 * transaction. BeginTransaction opens both. Commit or Rollback ends the transaction, and Close
 * then releases both, after which the manager can begin again.
 */
using System;
using System.Data;
using System.Data.Common;
using Microsoft.Practices.EnterpriseLibrary.Data;
using Microsoft.Practices.EnterpriseLibrary.Data.Sql;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>
	/// One connection and its transaction, shared by the provider calls given this manager.
	/// Disposing a manager still open rolls its transaction back.
	/// </summary>
	public class TransactionManager : IDisposable
	{
		private DbConnection connection;
		private DbTransaction transaction;

		public TransactionManager(string connectionString)
		{
			Database = new SqlDatabase(connectionString);
		}

		public Database Database { get; private set; }

		public DbTransaction TransactionObject
		{
			get { return transaction; }
		}

		public bool IsOpen
		{
			get { return transaction != null; }
		}

		public void BeginTransaction(IsolationLevel isolationLevel)
		{
			// Only one transaction may be open at a time; IsOpen reflects whether the transaction
			// field is set.
			if (IsOpen)
				throw new InvalidOperationException("The transaction is already open.");
			connection = Database.CreateConnection();
			connection.Open();
			transaction = connection.BeginTransaction(isolationLevel);
		}

		public void Commit()
		{
			if (!IsOpen)
				throw new InvalidOperationException("No transaction is open.");
			transaction.Commit();
			Close();
		}

		public void Rollback()
		{
			if (!IsOpen)
				throw new InvalidOperationException("No transaction is open.");
			transaction.Rollback();
			Close();
		}

		private void Close()
		{
			// The transaction is disposed before its connection, and nulling both makes IsOpen
			// false again.
			transaction.Dispose();
			transaction = null;
			connection.Dispose();
			connection = null;
		}

		public void Dispose()
		{
			// After Commit or Rollback, IsOpen is false, so disposing at that point does nothing.
			if (IsOpen)
				Rollback();
		}
	}
}
