using System;
using System.Data;
using System.Data.SqlClient;
using Privenex.DamNet;
using Privenex.Util.Log;

namespace Privenex.Persistence.Connection
{
    /// <summary>
    /// Base of the data-access classes: each getSqlCommand* opens a connection to the SQL Server of the entity
    /// (CATALOGOS unless Entidad names another, as read by DamNet from dataaccessconfig.ini) and returns a command
    /// on it; the caller ends with closeConnection, closeCmd, closeDataReader and checkOK.
    /// </summary>
    public class DaoBase
    {
        protected string _message = "";
        private SqlConnection _connection;

        /// <summary>The dataaccessconfig.ini entity whose connection this object uses.</summary>
        public string Entidad { get; set; } = "CATALOGOS";

        protected SqlCommand getSqlCommandSP(string procedimiento)
        {
            SqlCommand cmd = getSqlCommandText(procedimiento);
            cmd.CommandType = CommandType.StoredProcedure;
            return cmd;
        }

        protected SqlCommand getSqlCommandText(string sql)
        {
            if (_connection == null || _connection.State != ConnectionState.Open)
            {
                DatosConexionNet datos = new DamNetMain().getDatosConexion(Entidad);
                if (datos == null) throw new InvalidOperationException("No se encontro la conexion de la entidad " + Entidad);
                _connection = new SqlConnection(datos.ConnectionStringNet);
                _connection.Open();
            }
            return new SqlCommand(sql, _connection);
        }

        /// <summary>Logs a failure; the message is kept in _message.</summary>
        protected void setError(Exception e, string mensaje)
        {
            _message = e.Message;
            Logger.Error(GetType().Name + ": " + mensaje + " " + e.Message, e);
        }

        protected void closeConnection()
        {
            if (_connection != null) _connection.Close();
            _connection = null;
        }

        protected void closeCmd(IDbCommand cmd)
        {
            if (cmd != null) cmd.Dispose();
        }

        protected void closeDataReader(IDataReader dr)
        {
            if (dr != null && !dr.IsClosed) dr.Close();
        }

        /// <summary>Ends an operation: the connection is released.</summary>
        protected void checkOK()
        {
            closeConnection();
        }
    }
}
