#region Using directives

using System;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Microsoft.Practices.EnterpriseLibrary.Data;
using Microsoft.Practices.EnterpriseLibrary.Data.Sql;
using Privenex.ZaltanoAvisos.Data;
using Privenex.ZaltanoAvisos.Data.Bases;
using Privenex.ZaltanoAvisos.Entities;

#endregion

namespace Privenex.ZaltanoAvisos.Data.SqlClient
{
	/// <summary>
	/// This class is the SqlClient implementation of the generated Provider.
	/// This class is responsible for typesafe data access methods.
	/// </summary>
	/// <remarks>
	/// Encapsulates access to the database.
	///</remarks>
	[System.ComponentModel.DataObject, CLSCompliant(true)]
	public class SqlAvisosTextosProvider : SqlAvisosTextosProviderBase
	{
		#region Constructors 
			
		/// <summary>
		/// Initializes a new instance of the <see cref="SqlAvisosTextosProvider"/> class.
		/// </summary>
		/// <param name="connectionString">The connection string.</param>
		/// <param name="useStoredProcedure">if set to <c>true</c>.</param>
		/// <param name="providerInvariantName">Name of the provider invariant.</param>
		public SqlAvisosTextosProvider(string connectionString, bool useStoredProcedure, string providerInvariantName) : base(connectionString, useStoredProcedure, providerInvariantName)
		{
		}
		#endregion
	}
	
	
} // end namespace
