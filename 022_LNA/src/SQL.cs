using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using System.Net.Mail;
using System.Text.RegularExpressions;
using System.Transactions;
using System.Data.Objects;
using System.Data.Objects.DataClasses;

namespace LNA
{
    /// <summary>
    /// Se usara la clase <see cref="clsDNET_DataAccess"/> de Clientes de Nueva API para poder realizar las funciones de sql de manera adeacuada
    /// </summary>
    /// <remarks>
    /// Se realizo en tiempo de desarrollo como la clase estatica donde se almacenaran todas las sentencias de SQL que no se agreguen por medio de la clase DataAccess 
    /// </remarks>
    public static class SQL
    {
        /// <summary>
        /// Read once, when the class is first used. A later change to the connection setting is not
        /// seen by these methods.
        /// </summary>
        public static string connectionString = LeerDataAccess.Connection;
        /// <summary>
        /// Se elimina la tabla [DJCP] si es que existe, ya que si existe, significa que hay una declaracion previa anterior, y en la nueva declaracion debe reescribirse la tabla, por si se modifican los datos
        /// </summary>
        public static void eliminarYcrearTablaDJCP()
        {
            try
            {
                // DROP TABLE throws when [DJCP] does not exist. The catch then creates the table,
                // so either way the method ends with an empty [DJCP]. If the CREATE in the try
                // block is what fails, the catch tries the same CREATE again and its error
                // propagates.
                string strConsultaSQL = "DROP TABLE [DJCP]";
                using (SqlConnection conexionSQL = new SqlConnection(connectionString))
                {
                    using (SqlCommand cmdSQL = new SqlCommand(strConsultaSQL, conexionSQL))
                    {
                        cmdSQL.CommandType = CommandType.Text;
                        conexionSQL.Open();
                        cmdSQL.ExecuteNonQuery();
                    }
                }

                // Runs on a fresh connection because the DROP's connection has already been
                // disposed.
                string strConsultaSQL2 = "CREATE TABLE [DJCP]([NCM] [varchar](15) NOT NULL)";
                using (SqlConnection conexionSQL = new SqlConnection(connectionString))
                {
                    using (SqlCommand cmdSQL = new SqlCommand(strConsultaSQL2, conexionSQL))
                    {
                        cmdSQL.CommandType = CommandType.Text;
                        conexionSQL.Open();
                        cmdSQL.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception e)
            {
                //si la tabla no existe y la llama va a dar un error, pero antes se debe recrear la tabla
                string strConsultaSQL2 = "CREATE TABLE [DJCP]([NCM] [varchar](15) NOT NULL)";
                using (SqlConnection conexionSQL = new SqlConnection(connectionString))
                {
                    using (SqlCommand cmdSQL = new SqlCommand(strConsultaSQL2, conexionSQL))
                    {
                        cmdSQL.CommandType = CommandType.Text;
                        conexionSQL.Open();
                        cmdSQL.ExecuteNonQuery();
                    }
                }
            }
        }

        /// <summary>
        /// Se actualiza la tabla de la fecha del catalogo de LNA
        /// </summary>
        /// <param name="fecha">Campo en que se actualiza la fecha del catalogo de productos con LNA</param>
        internal static void retornarFechaLNACatalogos_BD(DateTime fecha)
        {
            // The UPDATE has no WHERE clause, so it writes the date into every row. If
            // LNAPIFechaDeDatos has no rows, nothing is stored.
            string sql = "update LNAPIFechaDeDatos set fechaCatalogos=@fecha";

            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(sql, conection))
                {
                    command.CommandType = CommandType.Text;
                    command.Parameters.AddWithValue("@fecha", fecha);
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }
        
        #region CrearTablas

        /// <summary>
        /// Funcion que crea la tabla de NCM_DUMPING que sera usada mas adelante si es que existe
        /// </summary>
        public static void crearTablaNCM_DUMPING()
        {
            //Tabla tomada de excel <see cref="SdaExcelExcepcionesDumping"/>
            string query = "CREATE TABLE NCM_DUMPING (NCM nvarchar(15))";

            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion en que se controla la existencia de la tabla NCM_DUMPING, esta tabla se creara en el proceso de catalogaciones
        /// </summary>
        /// <returns></returns>
        public static Boolean tablaNCM_DUMPING()
        {
            try
            {
                string consulta = "SELECT * FROM NCM_DUMPING";

                using (SqlConnection conexion = new SqlConnection(connectionString))
                {
                    using (SqlCommand command = new SqlCommand(consulta, conexion))
                    {
                        command.CommandType = CommandType.Text;
                        conexion.Open();
                        // ExecuteNonQuery runs the SELECT only to see whether it raises an error.
                        // The rows are never read. Any exception, including a failed connection or
                        // missing permissions, is reported as false in the same way as a missing
                        // table.
                        command.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception e)
            {
                return false;
            }
        }

        /// <summary>    
        /// Funcion que crea la tabla "ExcepcionesObservacionZaltano" y la llama si es que se entra dentro del excel de ExcepcionesObservacionZaltano <remarks>es importante esta tabla, debido a que contiene las peticiones de la observacion 05131 a la hora de la autcatalogacion</remarks>
        /// </summary>
        public static void crearTablaExcepcionesObservacionZaltano5()
        {
            //query tomado desde la plantilla de clase <see cref="SdaExcelExcepcionesObservacionZaltano"/>
            string query = "CREATE TABLE ExcepcionesObservacionZaltano (NombreObservacion nvarchar(100), "
                         + "ExcepcionObservacion nvarchar(MAX), ExcepcionID int, Posicion nvarchar(15))";

            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion que controla la existencia de la tabla "ExcepcionesObservacionZaltano" que se usara o no en el futuro
        /// </summary>
        /// <remarks>es importante esta tabla, debido a que contiene las peticiones de la observacion 05131 a la hora de la autcatalogacion</remarks>
        /// <returns></returns>
        public static Boolean tablaExcepcionesObservacionZaltano()
        {
            try
            {
                string consulta = "SELECT * FROM ExcepcionesObservacionZaltano";

                using (SqlConnection conexion = new SqlConnection(connectionString))
                {
                    using (SqlCommand command = new SqlCommand(consulta, conexion))
                    {
                        command.CommandType = CommandType.Text;
                        conexion.Open();
                        command.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception e)
            {
                return false;
            }
        }

        /// <summary>
        /// Funcion que sirve para poder crear la tabla de LNAPosicionesRes5 la cual es necesaria para la correcion de LNA 
        /// </summary>
        /// <remarks>Esta tabla es reemplazo a la tabla "LNAPOSICIONES" la cual estaba incompleta anteriormente, para su reescritura se tomo por completo la [resolucion 5] </remarks>
        public static void crearTablaLNAPosicionesRes5()
        {
            // comodin defaults to 0 and cannot be NULL, so rows inserted without it are treated
            // like downloaded rows.
            string query = "CREATE TABLE LNAPosicionesRes5 (posicion varchar(15), anexo varchar(11), comodin int not null default (0))";

            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion que comprueba las columnas de tieneLNA, anexoLNA y anexoLNAanterior de la tabla catarticulos para su uso
        /// </summary>
        /// <returns></returns>
        public static Boolean columnasLNAcatarticulos()
        {
            try
            {
                string sql = "SELECT tieneLNA,anexoLNA,anexoLNAanterior FROM catarticulos";

                using (SqlConnection conection = new SqlConnection(connectionString))
                {
                    using (SqlCommand command = new SqlCommand(sql, conection))
                    {
                        command.CommandType = CommandType.Text;
                        conection.Open();
                        // Succeeds only when all three columns exist. If even one is missing, the
                        // result is false, and crearColumnasLNAcatarticulos would then try to add
                        // all three again.
                        command.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception e)
            {
                return false;
            }
        }




        /// <summary>
        /// Crear columnas de tipologias LNA, la idea es que la misma aplicacion las cree, pero tambien recien en la autcatalogacion con el inicio del boton aparecera correcion LNA
        /// el cual si esta desabilitado, significa que no hay nada que corregir sobre lo que se tenia en fisico y virtual antes
        /// </summary>
        public static void crearColumnasLNAcatarticulos()
        {
            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                // ADD fails if any of the three columns is already present, so this is expected to
                // run only after columnasLNAcatarticulos returned false. The new columns start as
                // NULL and are filled by the following UPDATE.
                string query = "ALTER TABLE dbo.catarticulos ADD tieneLNA bit NULL, anexoLNA varchar(10) NULL, anexoLNAanterior varchar(10) NULL";
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }

                // This runs as a second command, after the ALTER TABLE has finished. SQL Server
                // compiles a batch as a whole, so an UPDATE that names the new columns could not
                // sit in the same batch as the ALTER that adds them. Products with no match in
                // LNAPosicionesRes5 get tieneLNA = 0 and a NULL anexoLNA.
                query = "update catarticulos set tieneLNA=case when lna.posicion is null then 0 else 1 end,"
                      + "anexoLNA=lna.anexo from catarticulos as ca left join LNAPosicionesRes5 as lna on ca.ncm=lna.posicion";
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    command.ExecuteNonQuery();
                }
            }
        }
        #endregion


        #region FormatearTablas

        /// <summary>
        /// Funcion que sirve para poder formatear la LNAPosicionesRes5, aumentando sus valores de tipo de VarChar(5) a VarChar(15), debido a que no soporta otros caracteres
        /// </summary>
        public static void formatearTablaLNAPosicionesRes5()
        {
            // Both ALTERs go in one batch and widen posicion and anexo to 15 characters. Widening
            // a varchar keeps the existing data, so this can run repeatedly.
            string query = "ALTER TABLE LNAPOSICIONESRES5 ALTER COLUMN POSICION VARCHAR(15) ALTER TABLE LNAPOSICIONESRES5 ALTER COLUMN ANEXO VARCHAR(15)";

            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion que controla la existencia de la tabla LNAPosicionesRes5 antes de su uso posteriormente
        /// </summary>
        /// <returns></returns>
        public static Boolean tablaLNAPosicionesRes5()
        {
            try
            {
                string consulta = "SELECT * FROM LNAPosicionesRes5";

                using (SqlConnection conexion = new SqlConnection(connectionString))
                {
                    using (SqlCommand command = new SqlCommand(consulta, conexion))
                    {
                        command.CommandType = CommandType.Text;
                        conexion.Open();
                        command.ExecuteNonQuery();
                    }
                }
                // The widening ALTER runs on every successful existence check. If it throws, the
                // catch returns false even though the table exists, and callers will treat it as
                // missing.
                formatearTablaLNAPosicionesRes5();
                return true;
            }
            catch (Exception e)
            {
                return false;
            }
        }

        /// <summary>
        /// Si la LNAPOSICIONES5 existe pero esta desactualizada con el sistema anterior, se actualiza sin tener que reescribirla con losd atos nuevamente
        /// </summary>
        public static void addComodin()
        {
            try
            {
                using (SqlConnection conexion = new SqlConnection(connectionString))
                {
                    using (SqlCommand cmdSQL = new SqlCommand())
                    {
                        cmdSQL.Connection = conexion;
                        cmdSQL.CommandType = CommandType.Text;
                        // Existing rows receive 0 through the default, which is what makes the
                        // comodin = 0 delete in LimpiarTablaLnaPosicionesRes5 apply to them. When
                        // the column already exists the ALTER fails, and that exception, like any
                        // other, is swallowed so the call can be repeated.
                        cmdSQL.CommandText = "Alter table lnaposicionesres5 add comodin int not null default (0)";

                        conexion.Open();
                        cmdSQL.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception) { }
        }

        /// <summary>
        /// Funcion que se usa para poder borrar el contenido de la tabla que se indique en el parametro
        /// </summary>
        public static void LimpiarTabla(String tabla)
        {
            // The table name is concatenated into the statement rather than passed as a parameter.
            // It is therefore limited to letters, digits, underscore, dot and square brackets,
            // which still allows schema-qualified or bracketed names. A null or empty name fails
            // the match and throws before any connection is opened.
            if (!Regex.IsMatch(tabla ?? String.Empty, @"^[A-Za-z0-9_\.\[\]]+$"))
                throw new ArgumentException("Nombre de tabla no valido", "tabla");

            using (SqlConnection conexion = new SqlConnection(connectionString))
            {
                using (SqlCommand cmdSQL = new SqlCommand())
                {
                    cmdSQL.Connection = conexion;
                    cmdSQL.CommandType = CommandType.Text;
                    cmdSQL.CommandText = "delete from " + tabla;
                    conexion.Open();
                    cmdSQL.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion que se usa para poder borrar el contenido de la tabla LNAPosicionesRes5
        /// </summary>
        public static void LimpiarTablaLnaPosicionesRes5()
        {
            using (SqlConnection conexion = new SqlConnection(connectionString))
            {
                using (SqlCommand cmdSQL = new SqlCommand())
                {
                    cmdSQL.Connection = conexion;
                    cmdSQL.CommandType = CommandType.Text;
                    // Only rows with comodin = 0 are deleted. Rows stored with any other comodin
                    // value survive every refresh. insertar_LNAPosicionesRes5 always writes 0, so
                    // only rows that the download itself loaded are replaced.
                    cmdSQL.CommandText = "delete from lnaposicionesres5 where comodin=0";
                    conexion.Open();
                    cmdSQL.ExecuteNonQuery();
                }
            }
        }
        #endregion

        #region Funciones de Fechas LNA API

        /// <summary>
        /// Funcion que controla la existencia de la columna fechaCatalogos de la tabla LNAPIFechaDeDatos
        /// </summary>
        /// <returns></returns>
        public static Boolean columnaFechaCatarticulos()
        {
            try
            {
                string consulta = "SELECT fechaCatalogos FROM LNAPIFECHADEDATOS";

                using (SqlConnection conexion = new SqlConnection(connectionString))
                {
                    using (SqlCommand command = new SqlCommand(consulta, conexion))
                    {
                        command.CommandType = CommandType.Text;
                        conexion.Open();
                        command.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception e)
            {
                return false;
            }
        }

        /// <summary>
        /// Funcion que controla la existencia de la columna fecha de la tabla LNAPIFechaDeDatos
        /// </summary>
        /// <remarks>Esta tabla contiene la fecha de actualizacion de datos desde el servidor, dependiendo si esta fecha varia, es que se accedera a los servidores nuevamente</remarks>
        /// <returns></returns>
        public static Boolean tablaFechaLNA()
        {
            try
            {
                // This is an existence check that also changes the column: it succeeds only if the
                // table and the fecha column exist, and it leaves fecha typed as datetime. Any
                // error, including a failed conversion of existing values, is reported as false.
                string consulta = "ALTER TABLE LNAPIFECHADEDATOS ALTER COLUMN fecha datetime";

                using (SqlConnection conexion = new SqlConnection(connectionString))
                {
                    using (SqlCommand command = new SqlCommand(consulta, conexion))
                    {
                        command.CommandType = CommandType.Text;
                        conexion.Open();
                        command.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception e)
            {
                return false;
            }

        }

        /// <summary>
        /// Funcion para crear la tabla LNAPIfechaDeDatos
        /// </summary>
        /// <remarks>Esta tabla contiene la fecha de actualizacion de datos desde el servidor, dependiendo si esta fecha varia, es que se accedera a los servidores nuevamente</remarks>
        public static void crearTablaLNAPIFECHADEDATOS()
        {
            // Creates fechaCatalogos too, so a table made here already passes
            // columnaFechaCatarticulos.
            string query = "CREATE TABLE LNAPIFECHADEDATOS (fecha datetime,fechaCatalogos datetime)";
            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion que crea la columna fechaCatalogos dentro de la tabla LNAPIFechaDeDatos
        /// </summary>
        public static void crearColumnaFechaCatarticulos()
        {
            // Adds the column only to the older table layout, which had fecha alone. Fails if the
            // column already exists.
            string query = "ALTER TABLE dbo.LNAPIFECHADEDATOS ADD fechaCatalogos datetime NULL";
            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(query, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion que se usa para saber la fecha actualizada desde el servidor
        /// </summary>
        /// <returns></returns>
        public static string getFechaLNA()
        {
            string output = null;
            SqlDataReader leer = null;

            using (SqlConnection myConection = new SqlConnection(connectionString))
            {
                using (SqlCommand myCommand = new SqlCommand())
                {
                    myConection.Open();
                    myCommand.Connection = myConection;
                    myCommand.CommandType = CommandType.Text;
                    myCommand.CommandText = "select fecha from LNAPIFECHADEDATOS";
                    // Allows 90 seconds instead of the 30-second default for SqlCommand.
                    myCommand.CommandTimeout = 90;

                    leer = myCommand.ExecuteReader();
                    // Only the first row returned is read, and the SELECT has no ORDER BY. A NULL
                    // fecha, or a table with no rows, gives a null result. The conversion to text
                    // uses the current culture's date format.
                    if (leer.Read())
                    {
                        if (!Convert.IsDBNull(leer["fecha"]))
                        {
                            output = leer["fecha"].ToString();
                        }
                    }
                }
            }

            return output;
        }

        /// <summary>
        /// Funcion que actualiza en la base de datos la fecha de la ultima actualizacion de datos
        /// </summary>
        /// <param name="fecha"></param>
        /// <remarks>Esta tabla contiene la fecha de actualizacion de datos desde el servidor, dependiendo si esta fecha varia, es que se accedera a los servidores nuevamente</remarks>
        public static void retornarFechaLNA_BD(DateTime fecha)
        {
            // Overwrites the date in the existing rows; a row is inserted, leaving fechaCatalogos
            // NULL, only when the table is empty.
            string sql = "if exists (select * from LNAPIFechaDeDatos) update LNAPIFechaDeDatos set fecha=@fecha "
                       + "else insert into LNAPIFechaDeDatos (fecha) VALUES (@fecha)";
            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(sql, conection))
                {
                    SqlParameter sqlparam = new SqlParameter("@fecha", System.Data.SqlDbType.DateTime);
                    sqlparam.Value = fecha;
                    command.Parameters.Add(sqlparam);
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }
        #endregion

        #region InsertarInformacionASDA_BD

        /// <summary>
        /// Funcion que inserta los datos de las posiciones de NCM en la base de datos, previamente se debio descargar el excel correspondiente
        /// </summary>
        /// <param name="posicion"></param>
        public static void insertar_NCM_DUMPING(string posicion)
        {
            // A NULL posicion sent through AddWithValue causes the command to fail for a missing
            // parameter value; it does not insert a NULL row.
            string sql = "Insert Into NCM_DUMPING (NCM) VALUES (@Posicion)";

            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(sql, conection))
                {
                    command.CommandType = CommandType.Text;
                    command.Parameters.AddWithValue("@Posicion", posicion);
                    conection.Open();
                    command.ExecuteNonQuery();
                }

            }
        }

        /// <summary>
        /// Funcion que actualiza el catalogo de productos con la lna virtualizada
        /// </summary>
        public static void actualizarLNACatarticulos()
        {
            // SQL Server evaluates the right-hand sides of SET against the row as it was before
            // the update. So anexoLNAanterior receives the old anexoLNA, not the one written here.
            // For example, if a product had anexo "A" and the new table gives "B", the row ends
            // with anexoLNA = "B" and anexoLNAanterior = "A". A product whose NCM is no longer
            // listed ends with tieneLNA = 0, a NULL anexoLNA, and its former anexo kept in
            // anexoLNAanterior.
            string sql = @"update catarticulos set tieneLNA=case when lna.posicion is null then 0 else 1 end, 
                                    anexoLNA=lna.anexo,anexoLNAanterior=ca.anexoLNA from catarticulos as ca 
                                    left join LNAPosicionesRes5 as lna on ca.ncm=lna.posicion";
            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(sql, conection))
                {
                    command.CommandType = CommandType.Text;
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion a usar si es que es descargado el excel de ExcepcionesObservacionZaltano5131
        /// </summary>
        public static void insertar_ExcepcionesObservacionZaltano(string nombre, string observacion, string excepcionID,
                                                                 string posicion)
        {
            string sql = "INSERT INTO [dbo].[ExcepcionesObservacionZaltano] "
                       + "([NombreObservacion], [ExcepcionObservacion], [ExcepcionID], [Posicion]) VALUES "
                       + " (@NombreObservacion, @ExcepcionObservacion, @ExcepcionID, @Posicion)";
            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(sql, conection))
                {
                    command.CommandType = CommandType.Text;
                    command.Parameters.AddWithValue("@NombreObservacion", nombre);
                    command.Parameters.AddWithValue("@ExcepcionObservacion", observacion);
                    // ExcepcionID is an int column but receives a string. SQL Server converts the
                    // text on insert, so a value that is not numeric makes the insert fail.
                    command.Parameters.AddWithValue("@ExcepcionID", excepcionID);
                    command.Parameters.AddWithValue("@Posicion", posicion);

                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Funcion que inserta en la tabla LNAPosicionesRes5, codificada para la resolucion correspondiente que son 5 y 9 [las 3 son la misma], se inserta siempre el por comodin 0
        /// </summary>
        /// <param name="posicion"></param>
        /// <param name="anexo"></param>
        public static void insertar_LNAPosicionesRes5(string posicion, string anexo)
        {
            // comodin is always 0 here, which marks every downloaded row as removable by
            // LimpiarTablaLnaPosicionesRes5.
            string sql = "Insert Into LNAPosicionesRes5 (Posicion, anexo,comodin) Values (@Posicion, @anexo,0)";
            using (SqlConnection conection = new SqlConnection(connectionString))
            {
                using (SqlCommand command = new SqlCommand(sql, conection))
                {
                    command.CommandType = CommandType.Text;
                    command.Parameters.AddWithValue("@Posicion", posicion);
                    command.Parameters.AddWithValue("@anexo", anexo);
                    conection.Open();
                    command.ExecuteNonQuery();
                }
            }
        }
        #endregion
    }
}
