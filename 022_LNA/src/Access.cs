/*
 * Creates, probes, fills and clears tables in an OLE DB database, and each method opens and
 * disposes its own connection. The probe methods run a SELECT inside try/catch and report whether
 * it threw, and the create or alter methods are the step a caller takes when a probe reports a
 * table or column as missing. The creation, insert, update and delete methods use the shared
 * static connectionString, while the three reader methods take LeerDataAccess.Connection directly.
 * Dates are written as rows of LNAPIFECHADEDATOS and read back by getFechaLNA, and
 * actualizarLNACatarticulos writes one result per processed article while driving WinForms
 * progress controls.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;

namespace LNA
{
    public static class Access
    {
        public static void eliminarYcrearTablaDJCP()
        {
            try
            {
                // The drop is attempted first so the table is always recreated empty; if DJCP does
                // not exist the drop throws and control jumps to the catch, which only creates it.
                String queryDrop = "DROP TABLE [DJCP]";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(queryDrop, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }


                // A second connection is used for the create; reaching this point means the drop
                // succeeded, so the create should find no existing DJCP.
                String queryCreate = "CREATE TABLE DJCP (NCM varchar(15))";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(queryCreate, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception)
            {
                // This runs when either the drop or the create above failed, so it also retries
                // the create once; if this create throws too, the exception leaves the method
                // uncaught.
                String queryCreate = "CREATE TABLE DJCP (NCM varchar(15))";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(queryCreate, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
            }
           
        }

        public static bool getFechaCatarticulos()
        {
            try
            {
                // ExecuteNonQuery still executes the SELECT, so a missing table or column makes it
                // throw; any other failure, such as the connection not opening, also ends in
                // false.
                string query = "SELECT fechaCatalogos FROM LNAPIFECHADEDATOS";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public static void crearColumnaFechaCatarticulos()
        {
            string query = "ALTER TABLE LNAPIFECHADEDATOS ADD fechaCatalogos datetime";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }
        }

        internal static void retornarFechaLNACatalogos_BD(DateTime fecha)
        {
            // There is no WHERE clause, so every row of LNAPIFechaDeDatos gets the same
            // fechaCatalogos; on an empty table nothing is stored.
            string qry = "update LNAPIFechaDeDatos set fechaCatalogos=@fecha";

            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(qry, conn))
                {
                    // The parameter is typed as OleDbType.Date rather than inferred, so the
                    // DateTime is bound as a date value instead of text.
                    OleDbParameter parametro = new OleDbParameter("@fecha", OleDbType.Date);
                    parametro.Value = fecha;
                    comando.Parameters.Add(parametro);
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }
        }


        public static bool columnaFechaCatarticulos()
        {
            try
            {
                // Runs the same probe query as getFechaCatarticulos, so both return the same
                // result for the same database.
                string query = "SELECT fechaCatalogos FROM LNAPIFECHADEDATOS";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public static bool tablaNCM_DUMPING()
        {
            try
            {
                // Returns true when NCM_DUMPING can be queried; crearTablaNCM_DUMPING creates the
                // table when a caller sees false.
                string query = "SELECT * FROM NCM_DUMPING";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }


        public static bool TieneColumnaLNA()
        {
            try
            {
                // The results are inverted compared with the other probes: a successful SELECT
                // returns false, and only a thrown exception (for example a missing tieneLNA
                // column) returns true.
                string query = "SELECT tieneLNA FROM catarticulos";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                return false;
            }
            catch (Exception)
            {
                return true;
            }
        }

        public static void addComodin()
        {
            try
            {
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand())
                    {
                        comando.Connection = conn;
                        comando.CommandType = CommandType.Text;
                        // The default of 0 fills existing rows, so LimpiarTablaLNAPOSICIONESRES5
                        // treats them as deletable; if the column already exists the ALTER throws
                        // and the empty catch hides it.
                        comando.CommandText = "Alter table lnaposicionesres5 add Comodin int not null default (0)";
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception)
            {
                
            }

        }

        public static bool columnasLNAcatarticulos()
        {
            try
            {
                // All three columns must exist for this to return true; if any one is missing the
                // query throws and the method returns false.
                string query = "SELECT tieneLNA,anexoLNA,anexoLNAanterior FROM catarticulos";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception)
            {   
                return false;
            }
        }
        public static void crearColumnasLNAcatarticulos()
        {
            // Both statements share this one connection, opened once before the ALTER, so the
            // UPDATE runs on the already open connection and must come after the columns exist.
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                // All three columns are added in a single ALTER; if any of them already exists the
                // statement throws and nothing below runs.
                string query = "ALTER TABLE catarticulos ADD tieneLNA int NULL, anexoLNA varchar(10) NULL, anexoLNAanterior varchar(10) NULL";
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }

                // The left join keeps every article: an article whose ncm equals some posicion
                // gets tieneLNA 1 and that row's anexo, and one with no match gets tieneLNA 0 and
                // a null anexoLNA; anexoLNAanterior is left unset here.
                query = "update catarticulos left join LNAPosicionesRes5 as lna on catarticulos.ncm=lna.posicion set tieneLNA = iif(lna.posicion is null,0,1),anexoLNA = lna.anexo";
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    comando.ExecuteNonQuery();
                }

            }
        }

        public static void formatearTablaLNAPosicionesRes5_POSICION()
        {
            // Widens posicion to 15 characters so it matches the varchar(15) used by
            // crearTablaLNAPosicionesRes5 and by the DJCP and NCM_DUMPING tables.
            string query = "ALTER TABLE LNAPOSICIONESRES5 ALTER COLUMN POSICION VARCHAR(15)";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void formatearTablaLNAPosicionesRes5_ANEXO()
        {
            // Widens anexo to 15 characters; crearTablaLNAPosicionesRes5 creates it as
            // varchar(11), so after this runs the column is wider than at creation.
            string query = "ALTER TABLE LNAPOSICIONESRES5 ALTER COLUMN ANEXO VARCHAR(15)";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }
        public static void formatearTablaLNAPosicionesRes5_COMODIN()
        {
            try
            {
                // Unlike addComodin, this adds comodin with no default, so existing rows get null
                // in it; when the column already exists the exception is swallowed.
                string query = "Alter table lnaposicionesres5 add comodin int";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception)
            {
                
            }
        }
        
        public static bool tablaLNAPosicionesRes5()
        {
            try
            {
                // The three format calls run only after this SELECT succeeds, and they sit inside
                // the same try.
                string query = "SELECT * FROM LNAPosicionesRes5";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                // If either ALTER COLUMN throws, the catch returns false even though the table
                // exists, so false does not always mean the table is missing.
                formatearTablaLNAPosicionesRes5_POSICION();
                formatearTablaLNAPosicionesRes5_ANEXO();
                formatearTablaLNAPosicionesRes5_COMODIN();
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        public static DataTable getCatarticulos()
        {
            // Reads LeerDataAccess.Connection at call time instead of the static connectionString
            // field.
            using (OleDbConnection conn = new OleDbConnection(LeerDataAccess.Connection))
            {
                using (OleDbCommand comando = new OleDbCommand())
                {
                    conn.Open();
                    comando.Connection = conn;
                    comando.CommandType = CommandType.Text;
                    // CommandTimeout is in seconds, so each statement may run for up to 90 seconds
                    // before the provider raises an error.
                    comando.CommandTimeout = 90;

                    comando.CommandText = "select idarticulo,ncm from catarticulos";
                    comando.ExecuteNonQuery();

                    DataTable dt = new DataTable();
                    // The adapter reuses the command, which is already bound to the open
                    // connection; the rows that reach the caller come from Fill, one DataRow per
                    // article with idarticulo and ncm.
                    OleDbDataAdapter da = new OleDbDataAdapter(comando);
                    da.Fill(dt);
                    return dt;
                }
            }
        }

        public static DataTable getLnaPosicionesRes5()
        {
            using (OleDbConnection conn = new OleDbConnection(LeerDataAccess.Connection))
            {
                using (OleDbCommand comando = new OleDbCommand())
                {
                    conn.Open();
                    comando.Connection = conn;
                    comando.CommandType = CommandType.Text;
                    comando.CommandTimeout = 90;

                    // Includes comodin so callers can tell rows with comodin 0, which
                    // LimpiarTablaLNAPOSICIONESRES5 deletes, from rows it keeps.
                    comando.CommandText = "select posicion,anexo,comodin from lnaposicionesres5";
                    comando.ExecuteNonQuery();

                    DataTable dt = new DataTable();
                    OleDbDataAdapter da = new OleDbDataAdapter(comando);
                    da.Fill(dt);
                    return dt;
                }
            }
        }

        public static int CantidadDeArticulos()
        {
            int Cantidad = 0;
            using (OleDbConnection conn = new OleDbConnection(LeerDataAccess.Connection))
            {
                using (OleDbCommand comando = new OleDbCommand())
                {
                    conn.Open();
                    comando.Connection = conn;
                    comando.CommandType = CommandType.Text;
                    comando.CommandTimeout = 90;
                    // COUNT over a column skips nulls, so an article row whose idarticulo is null
                    // is not counted.
                    comando.CommandText = "select count(idarticulo) from catarticulos";
                    // ExecuteScalar returns the first column of the first row, which for COUNT is
                    // a single number; Convert.ToInt32 turns it into an int.
                    Cantidad = Convert.ToInt32(comando.ExecuteScalar());
                    return Cantidad;
                }
            }
        }

        public static void actualizarLNACatarticulos(LNA.Posiciones Posiciones, ref ProgressBar pgb_RegistrosCatarticulos, ref Label lbl_registroscatarticulos)
        {

            // One connection is opened once and stays open for the whole loop, so each article's
            // UPDATE reuses it instead of reconnecting.
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                int cantidad = 0;
                conn.Open();

                foreach (LNA.CATARTICULOS.CatarticuloProcesado CatarticuloProcesado in Posiciones.CatarticulosProcesados)
                {
                    // A new command per article keeps its parameter list to exactly the two values
                    // below; reusing one command would keep adding parameters.
                    using (OleDbCommand comando = new OleDbCommand())
                    {
                        try
                        {
                            comando.Connection = conn;
                            comando.CommandType = CommandType.Text;

                            // OLE DB binds parameters by position, not by name, so the
                            // AddWithValue calls must follow the order of the placeholders:
                            // TIENELNA first, then IDARTICULO.
                            comando.CommandText = "UPDATE CATARTICULOS SET TIENELNA=@TIENELNA WHERE IDARTICULO=@IDARTICULO";
                            comando.Parameters.AddWithValue("@TIENELNA", CatarticuloProcesado.TieneLNA);
                            // The id is sent as a string, so matching IDARTICULO depends on the
                            // database converting the text to the column's type.
                            comando.Parameters.AddWithValue("@IDARTICULO", CatarticuloProcesado.IDCATARTICULO.ToString());
                            comando.ExecuteNonQuery();

                            // The bar and label advance only after a successful UPDATE, so when
                            // some rows fail their values count successes rather than articles
                            // visited.
                            pgb_RegistrosCatarticulos.Increment(1);
                            cantidad++;
                            lbl_registroscatarticulos.Text = cantidad.ToString() + " Registros actualizados";

                        }
                        catch (Exception ex)
                        {
                            // A failure shows a message box for that article and the loop carries
                            // on, so one bad row does not stop the remaining updates.
                            MessageBox.Show(ex.ToString());
                        }
                    }
                }   
            }

            

        }

        public static bool tablaFechaLNA()
        {
            try
            {
                // The probe for the date table; crearTablaLNAPIFECHADEDATOS creates it with both
                // date columns at once.
                string query = "SELECT * FROM LNAPIFECHADEDATOS";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Probe for ExcepcionesObservacionZaltano. Any exception counts as "table missing".
        /// </summary>
        public static bool tablaExcepcionesObservacionZaltano()
        {
            try
            {
                // Runs the same kind of SELECT as the other probes, and its result decides whether
                // crearTablaExcepcionesObservacionZaltano5 should be called.
                string query = "SELECT * FROM ExcepcionesObservacionZaltano";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Throws if the table already exists, so callers are expected to check
        /// tablaExcepcionesObservacionZaltano first. ExcepcionObservacion is a memo so long texts
        /// fit.
        /// </summary>
        public static void crearTablaExcepcionesObservacionZaltano5()
        {
            // Posicion is nvarchar(15), the same width as the position columns in the other
            // tables, so a position fits in any of them.
            string query = "CREATE TABLE ExcepcionesObservacionZaltano (NombreObservacion nvarchar(100), ExcepcionObservacion memo, ExcepcionID int, Posicion nvarchar(15))";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void crearTablaLNAPosicionesRes5()
        {
            // Creating comodin here means a later addComodin or
            // formatearTablaLNAPosicionesRes5_COMODIN call throws on the existing column and has
            // that error swallowed.
            string query = "CREATE TABLE LNAPosicionesRes5 (posicion varchar(15), anexo varchar(11), comodin int)";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void crearTablaNCM_DUMPING()
        {
            // The single NCM column is filled one value per call by insertar_NCM_DUMPING.
            string query = "CREATE TABLE NCM_DUMPING (NCM nvarchar(15))";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void crearTablaLNAPIFECHADEDATOS()
        {
            // Both date columns are created at once, so for a new table
            // crearColumnaFechaCatarticulos is not needed.
            string query = "CREATE TABLE LNAPIFECHADEDATOS (fecha datetime,fechaCatalogos datetime)";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void insertar_LNAPosicionesRes5(string posicion, string anexo)
        {
            // comodin is always inserted as 0, so every row added here is removed by the next
            // LimpiarTablaLNAPOSICIONESRES5 call.
            string query = "Insert Into LNAPosicionesRes5 (Posicion, anexo,comodin) Values (@Posicion, @anexo,0)";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    // The parameters are added in the same order as the VALUES placeholders,
                    // because OLE DB matches them by position.
                    comando.Parameters.AddWithValue("@Posicion", posicion);
                    comando.Parameters.AddWithValue("@anexo", anexo);
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void insertar_ExcepcionesObservacionZaltano(string nombre, string observacion, string excepcionID, string posicion)
        {
            try
            {
                // The bracketed column names and the parameters follow the same order, which OLE
                // DB needs because it binds by position.
                string query = "INSERT INTO ExcepcionesObservacionZaltano ([NombreObservacion], [ExcepcionObservacion], [ExcepcionID], [Posicion]) VALUES  (@NombreObservacion, @ExcepcionObservacion, @ExcepcionID, @Posicion)";
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand(query, conn))
                    {
                        comando.CommandType = CommandType.Text;
                        comando.Parameters.AddWithValue("@NombreObservacion", nombre);
                        comando.Parameters.AddWithValue("@ExcepcionObservacion", observacion);
                        // excepcionID is a string but the ExcepcionID column is int; if the
                        // database cannot convert it, the exception is caught below and shown.
                        comando.Parameters.AddWithValue("@ExcepcionID", excepcionID);
                        comando.Parameters.AddWithValue("@Posicion", posicion);
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
              // Errors are shown to the user and not rethrown, so the caller goes on as if the
              // insert had succeeded.
              MessageBox.Show(ex.ToString());
            }
            

        }

        public static void insertar_NCM_DUMPING(string posicion)
        {
            string query = "Insert Into NCM_DUMPING (NCM) VALUES (@Posicion)";
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(query, conn))
                {
                    comando.CommandType = CommandType.Text;
                    // The value is sent as a parameter, so it is never pasted into the SQL text.
                    comando.Parameters.AddWithValue("@Posicion", posicion);
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void LimpiarTabla(string tabla)
        {

            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand())
                {
                    comando.Connection = conn;
                    comando.CommandType = CommandType.Text;
                    // The name is wrapped in brackets and each closing bracket is doubled so it
                    // stays a single identifier, for example "a]b" becomes "[a]]b]"; with no WHERE
                    // every row is deleted, and a null name gives "[]", which throws.
                    comando.CommandText = "delete from [" + (tabla ?? string.Empty).Replace("]", "]]") + "]";
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }

        }

        public static void LimpiarTablaLNAPOSICIONESRES5()
        {
            try
            {
                using (OleDbConnection conn = new OleDbConnection(connectionString))
                {
                    using (OleDbCommand comando = new OleDbCommand())
                    {
                        comando.Connection = conn;
                        comando.CommandType = CommandType.Text;
                        // Only rows with comodin 0 are deleted, which includes every row inserted
                        // by insertar_LNAPosicionesRes5; rows with another comodin value, or with
                        // null, are kept.
                        comando.CommandText = "delete from lnaposicionesres5 where comodin=0";
                        conn.Open();
                        comando.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception)
            {
                
            }
        }

        /// <summary>
        /// Each call adds a new row and does not replace the old one. getFechaLNA reads the
        /// latest fecha stored.
        /// </summary>
        public static void retornarFechaLNA_BD(DateTime fecha)
        {
            // Only fecha is given, so fechaCatalogos in the new row is null until
            // retornarFechaLNACatalogos_BD updates every row.
            string qry = "insert into LNAPIFechaDeDatos (fecha) VALUES (@fecha)";

            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand(qry, conn))
                {
                    comando.CommandType = CommandType.Text;
                    // The explicit OleDbType.Date makes the provider bind the value as a date
                    // instead of inferring a type.
                    OleDbParameter parametro = new OleDbParameter("@fecha", OleDbType.Date);
                    parametro.Value = fecha;
                    comando.Parameters.Add(parametro);  
                    conn.Open();
                    comando.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Returns null when the table has no rows or no fecha is set. Otherwise the text
        /// uses DateTime.ToString under the current culture, so its format varies between machines.
        /// </summary>
        public static string getFechaLNA()
        {
            string fechaLNA = null;
            OleDbDataReader dr = null;
            using (OleDbConnection conn = new OleDbConnection(connectionString))
            {
                using (OleDbCommand comando = new OleDbCommand())
                {
                    conn.Open();
                    comando.Connection = conn;
                    comando.CommandType = CommandType.Text;
                    // Sorting by fecha descending and taking the top row returns the largest
                    // stored date, which is not always the most recently inserted row.
                    comando.CommandText = "select top 1 fecha from LNAPIFECHADEDATOS order by fecha desc";
                    comando.CommandTimeout = 90;
                    dr = comando.ExecuteReader();
                    // Read is called once, so at most the first row is examined; if there are no
                    // rows fechaLNA stays null.
                    if (dr.Read())
                    {
                        // Convert.IsDBNull catches a database null before ToString, which would
                        // otherwise turn it into an empty string instead of null.
                        if (!Convert.IsDBNull(dr["fecha"]))
                        {
                            fechaLNA = dr["fecha"].ToString();
                        }
                    }
                }
            }
            return fechaLNA;
        }

        /// <summary>
        /// A static field initializer runs once before the class's static members are first used,
        /// so if LeerDataAccess.Connection later returns another value, only getCatarticulos,
        /// getLnaPosicionesRes5 and CantidadDeArticulos see it.
        /// </summary>
        public static string connectionString = LeerDataAccess.Connection;
    }
}
