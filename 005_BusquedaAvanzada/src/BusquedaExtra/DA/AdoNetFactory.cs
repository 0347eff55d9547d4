/*
 * Creates an unopened ADO.NET connection for a connection string, choosing the provider class from
 * the database type.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using Privenex.DamNet;

namespace BusquedaExtra.DA
{
    public class AdoNetFactory
    {
        /// <summary>
        /// Crea una conexion ADO.NET
        /// </summary>
        public static IDbConnection CrearConexion(string connectionString, Tipos TipoDB)
        {
            // Any Tipos value other than the two below throws; the caller owns the returned
            // connection and must open and dispose it.
            switch (TipoDB)
            {
                case Tipos.SQlServer:
                    return new SqlConnection(connectionString);

                case Tipos.OleDB:
                    return new OleDbConnection(connectionString);

                default:
                    throw new InvalidOperationException("Tipo de base de datos invalido");
            }
        }
    }

}
