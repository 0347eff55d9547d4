/*
 * Reads and writes key/value rows of the TablaSistema table through one static command and
 * connection shared by all methods. Each method clears the parameters, sets its own SQL, opens the
 * connection and closes it in finally, so calls must not overlap. ImportarSQL stores the API user
 * name and password under two fixed keys, and CargarTablaSistema reads every row into a
 * dictionary.
 */
using Privenex.Fenrador.Desktop;
using System;
using System.Data;
using System.Data.SqlClient;
using System.Threading.Tasks;
using static System.Net.Mime.MediaTypeNames;

namespace Biblioteca
{
    public static class ConexionTemporalesUSR_SQL
    {

        /// <summary>
        /// The string is read once, when the type is initialized, from the same source that
        /// ConexionTemporalesWeb_SQL uses. The setter below changes only this field, not the
        /// connection already built from it.
        /// </summary>
        static string connectionString = ConnectionString;
        static SqlCommand command = new SqlCommand();
        static SqlConnection connection = new SqlConnection(connectionString);

        static ConexionTemporalesUSR_SQL()
        {
            command.Connection = connection;
            command.CommandType = CommandType.Text;
        }

        public static string ConnectionString
        {
            get { return ConexionTemporalesWeb_SQL.ConexionSQL(); }
            set { connectionString = value; }
        }

        /// <summary>
        /// Each Propiedad is mapped to its Valor. A repeated Propiedad makes Dictionary.Add throw,
        /// and any exception is rethrown after the connection closes in finally.
        /// </summary>
        public static System.Collections.Generic.Dictionary<string, string> CargarTablaSistema()
        {
            try
            {
                System.Collections.Generic.Dictionary<string, string> listaPropiedades = new System.Collections.Generic.Dictionary<string, string>();                
                command.Parameters.Clear();
                command.CommandText = "SELECT * FROM [dbo].[TablaSistema] ";
                connection.Open();
                command.ExecuteNonQuery();
                SqlDataReader dr = command.ExecuteReader();                
                while (dr.Read())
                {
                    string propiedad = dr["Propiedad"].ToString();
                    string valor = dr["Valor"].ToString();
                    listaPropiedades.Add(propiedad, valor);
                }                
                return listaPropiedades;
            }
            catch (Exception)
            {
                throw;
            }
            finally
            {
                connection.Close();
            }
        }
    
        public static Task<bool> ImportarSQL(string user, string pass)
        {
            // The user is written first, and && short-circuits, so when that write fails the
            // password is not written and the result is false.
            if (InsertarUser(user).Result && InsertarPass(pass).Result)
            {
                return Task.FromResult(true);
            }
            else
                return Task.FromResult(false);
        }

        static Task<bool> InsertarUser(string user)
        {
            try
            {

                command.Parameters.Clear();
                // The MERGE is keyed on Propiedad: it updates Valor when the key exists and
                // inserts a row otherwise, so each login overwrites the previous value instead of
                // adding a new row.
                command.CommandText = "MERGE [dbo].[TablaSistema]  AS target USING (VALUES (@propiedad, @valor)) AS source (Propiedad, Valor) ON target.Propiedad = source.Propiedad WHEN MATCHED THEN UPDATE SET Valor = source.Valor WHEN NOT MATCHED THEN INSERT (Propiedad, Valor) VALUES (source.Propiedad, source.Valor);";
                command.Parameters.AddWithValue("@propiedad", "temporaleswebUSR");
                command.Parameters.AddWithValue("@valor", user);

                connection.Open();
                command.ExecuteNonQuery();

                return Task.FromResult(true);
            }

            catch (Exception ex)
            {
                // Errors are logged and reported as false rather than thrown.
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
            finally
            {
                connection.Close();
            }
        }

        static Task<bool> InsertarPass(string pass)
        {
            try
            {
                command.Parameters.Clear();
                command.CommandText = "MERGE [dbo].[TablaSistema]  AS target USING (VALUES (@propiedad, @valor)) AS source (Propiedad, Valor) ON target.Propiedad = source.Propiedad WHEN MATCHED THEN UPDATE SET Valor = source.Valor WHEN NOT MATCHED THEN INSERT (Propiedad, Valor) VALUES (source.Propiedad, source.Valor);";
                // This is the same upsert as in InsertarUser, under the password key.
                command.Parameters.AddWithValue("@propiedad", "temporaleswebPSW");
                command.Parameters.AddWithValue("@valor", pass);

                connection.Open();
                command.ExecuteNonQuery();

                return Task.FromResult(true);
            }

            catch (Exception ex)
            {
                // As with the user write, the error is logged and reported as false.
                Log.Add(ex.Message);
                return Task.FromResult(false);
            }
            finally
            {
                connection.Close();
            }
        }
    }
}
