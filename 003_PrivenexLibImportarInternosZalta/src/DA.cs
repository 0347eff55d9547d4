/*
 * Reads and writes records keyed by an "interno" value in a database that is either SQL Server or
 * Access, chosen by connection data loaded once in the static constructor.
 * SeleccionarDataSetInterno gathers the rows of five tables for a list of internos into one
 * DataSet. GuardarDataSet writes such a DataSet back by deleting and reinserting those internos
 * inside a single transaction. The two selection methods turn caratula rows, from the database or
 * from a DataSet, into FilaSeleccion rows. Each method that reaches the database opens and
 * disposes its own connection through CrearConexion.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using Privenex.DamNet;

namespace Privenex.LibImportarInternosZaltano
{
    /// <summary>
    /// Clase para acceder a datos del ERP ZALTANO
    /// </summary>
    /// <remarks>No valida conexion zaltano</remarks> 
    public class DA
    {
        /// <summary>
        /// Shared by every method; its Tipo decides both the connection class and which SQL dialect
        /// SeleccionarInternosZaltanoParaSeleccion sends.
        /// </summary>
        private static DatosConexionNet datosConexion;
        /// <summary>
        /// Runs once before DA is first used; if loading the "INTERNOS" connection data throws, the
        /// type cannot be initialized and every later call to DA fails.
        /// </summary>
        static DA()
        {
            DamNetMain dam = new DamNetMain();
            datosConexion = dam.getDatosConexion("INTERNOS");
        }

        /// <summary>
        /// Returns an unopened connection that the caller opens and disposes; any Tipo other than
        /// SqlServer or Access throws here.
        /// </summary>
        private static IDbConnection CrearConexion()
        {
            if (datosConexion.Tipo == Tipos.SqlServer)
            {
                return new SqlConnection(datosConexion.ConnectionStringNet);
            }
            else if (datosConexion.Tipo == Tipos.Access)
            {
                return new OleDbConnection(datosConexion.ConnectionStringNet);
            }
            else
            {
                throw new InvalidOperationException("Tipo conexion "+datosConexion.Tipo+" no soportado");
            }
            
        }

        /// <summary>
        /// Wraps a table name in square brackets and doubles any closing bracket inside it, so
        /// "a]b" becomes "[a]]b]" and a null name gives "[]".
        /// </summary>
        private static string DelimitarNombre(string nombre)
        {
            return "[" + (nombre ?? "").Replace("]", "]]") + "]";
        }

        /// <summary>
        /// The DataTable is named after the source table so that GuardarDataSet can later use
        /// TableName as the insert destination.
        /// </summary>
        private static DataTable SeleccionarDataTableInterno(IList<string> internos,string nombreTabla)
        {
            using (IDbConnection conexion = CrearConexion())
            using (IDbCommand command = conexion.CreateCommand())
            {
            conexion.Open();
            // One interno uses plain equality; several are bound as numbered parameters, so three
            // internos give "interno IN (@p0,@p1,@p2)" with the values in list order.
            if (internos.Count()==1)
            {
                command.CommandText=@"SELECT * FROM "+nombreTabla+" WHERE interno=@interno";
                command.AgregarParametro("@interno",internos[0]);
            }else{
                StringBuilder paramInternos = new StringBuilder("(");
                for (int i=0;i<internos.Count;i++)
                {
                    string nombreParam="@p"+i;
                    paramInternos.Append(nombreParam);
                    if (i+1!=internos.Count) paramInternos.Append(",");
                    command.AgregarParametro(nombreParam,internos[i]);
                }
                paramInternos.Append(")");
	            command.CommandText=@"SELECT * FROM "+nombreTabla+" WHERE interno IN "+paramInternos.ToString();                    
            }
	        // Load takes the columns from the reader as well as the rows, so the table keeps the
	        // source columns even when no row matches.
	        using (IDataReader reader=command.ExecuteReader())
            {
                DataTable dataTable=new DataTable(nombreTabla);
                dataTable.Load(reader);
                return dataTable;
            }
            }
        }

        /// <summary>
        /// Seleccionar los registros de internos para los internos indicados 
        /// y armar un solo DataSet para todo.
        /// Las tablas en el listado estan en orden de grabado.
        /// </summary>
        /// <param name="internos">Lista de internos</param>
        /// <returns>DataSet</returns>
        public static DataSet SeleccionarDataSetInterno(IList<string> internos)
        {
            // The order of these calls sets the order of Tables, and GuardarDataSet inserts in
            // that order, so caratula rows are written before the others.
            DataSet ret=new DataSet();
            ret.Tables.Add(SeleccionarDataTableInterno(internos,"caratula"));
            ret.Tables.Add(SeleccionarDataTableInterno(internos,"subitems"));
            ret.Tables.Add(SeleccionarDataTableInterno(internos,"FACTURAS"));
            ret.Tables.Add(SeleccionarDataTableInterno(internos,"prorrateo"));
            ret.Tables.Add(SeleccionarDataTableInterno(internos,"descargas"));
            return ret;
        }

        /// <summary>
        /// Maps each caratula row of an already loaded DataSet, such as one read by
        /// Zip.CargarDataSet, to a FilaSeleccion; factura2, factura3 and factura7 fill Vendedor,
        /// Despachante and Cliente. The table and all seven columns must exist, interno is cast
        /// directly and must hold a string, and a null fechaalta leaves Fecha at its default.
        /// </summary>
        public static List<FilaSeleccion> ObtenerInternosParaSeleccionDeDataSet(DataSet dataSet)
        {
            List<FilaSeleccion> ret = new List<FilaSeleccion>();
            foreach (DataRow dr in dataSet.Tables["caratula"].Rows)
            {
                FilaSeleccion f = new FilaSeleccion();
                f.Interno = (string)dr["interno"];
                if (dr["idsubreg"] != DBNull.Value) f.Subregimen =(string) dr["idsubreg"];
                if (dr["idaduana"] != DBNull.Value) f.Aduana = (string)dr["idaduana"];
                if (dr["factura2"] != DBNull.Value) f.Vendedor = (string)dr["factura2"];
                if (dr["factura3"] != DBNull.Value) f.Despachante = (string)dr["factura3"];
                if (dr["factura7"] != DBNull.Value) f.Cliente = (string)dr["factura7"];
                if (dr["fechaalta"] != null && dr["fechaalta"]!=DBNull.Value) f.Fecha = (DateTime)dr["fechaalta"];
                ret.Add(f);
            }
            return ret;
        }

        /// <summary>
        /// With filtroFecha false the date test is bypassed; when true, fechaalta must lie between
        /// desde and one day after hasta, so a hasta at midnight includes that whole day. A null or
        /// empty interno or cliente disables that filter; otherwise it matches as a substring of
        /// interno or factura7. Rows come sorted by interno, newest fechaalta first.
        /// </summary>
        public static List<FilaSeleccion> SeleccionarInternosZaltanoParaSeleccion(
            bool filtroFecha,string interno, DateTime desde, DateTime hasta,string cliente)
        {
            using (IDbConnection conexion = CrearConexion())
            using (IDbCommand command = conexion.CreateCommand())
            {
                conexion.Open();
                // CrearConexion has already thrown for any other Tipo, so one of these two texts
                // is always set; they differ only in the inequality operator and the dateadd unit.
                if (datosConexion.Tipo==Tipos.SqlServer)
                {
                    command.CommandText = @"SELECT interno,idsubreg,idaduana,factura2,factura3,factura7,fechaalta FROM caratula
                    WHERE (@FiltroFecha!=1 OR fechaalta BETWEEN @Desde AND dateadd(DAY,1,@Hasta)) 
                    AND (@Interno is null or @Interno='' or interno LIKE '%'+@Interno+'%') 
                    AND (@Cliente is null or @Cliente='' or factura7 LIKE '%'+@Cliente+'%') 
                    ORDER BY interno ASC,fechaalta DESC";
                }
                else if (datosConexion.Tipo==Tipos.Access)
                {
                    command.CommandText = @"SELECT interno,idsubreg,idaduana,factura2,factura3,factura7,fechaalta FROM caratula
                    WHERE (@FiltroFecha<>1 OR fechaalta BETWEEN @Desde AND dateadd('d',1,@Hasta)) 
                    AND (@Interno is null or @Interno='' or interno LIKE '%'+@Interno+'%') 
                    AND (@Cliente is null or @Cliente='' or factura7 LIKE '%'+@Cliente+'%') 
                    ORDER BY interno ASC,fechaalta DESC";
                }
                command.AgregarParametro("@FiltroFecha",filtroFecha);
                command.AgregarParametro("@Desde",desde);
                command.AgregarParametro("@Hasta",hasta);
                command.AgregarParametro("@Interno",interno);
                command.AgregarParametro("@Cliente",cliente);
                using (var reader = command.ExecuteReader())
                {
                    List<FilaSeleccion> lista = new List<FilaSeleccion>();
                    // Unlike the DataSet version, interno is also checked for DBNull here.
                    while (reader.Read())
                    {
                        FilaSeleccion f = new FilaSeleccion();
                        if (!Convert.IsDBNull(reader["interno"])) f.Interno = (string)reader["interno"];
                        if (!Convert.IsDBNull(reader["idsubreg"])) f.Subregimen = (string)reader["idsubreg"];
                        if (!Convert.IsDBNull(reader["idaduana"])) f.Aduana = (string)reader["idaduana"];
                        if (!Convert.IsDBNull(reader["factura2"])) f.Vendedor = (string)reader["factura2"];
                        if (!Convert.IsDBNull(reader["factura3"])) f.Despachante = (string)reader["factura3"];
                        if (!Convert.IsDBNull(reader["factura7"])) f.Cliente = (string)reader["factura7"];
                        if (!Convert.IsDBNull(reader["fechaalta"])) f.Fecha = (DateTime)reader["fechaalta"];
                        lista.Add(f);
                    }
                    return lista;
                }
            }
        }

        /// <summary>
        /// True when at least one caratula row has exactly this interno.
        /// </summary>
        public static bool ExisteInterno(string interno)
        {
            using (IDbConnection conexion = CrearConexion())
            using (IDbCommand command = conexion.CreateCommand())
            {
                conexion.Open();
                command.CommandText=@"SELECT * FROM caratula WHERE interno=@interno";
                command.AgregarParametro("@interno",interno);
                using (IDataReader reader=command.ExecuteReader())
                {
                    if (reader.Read()) return true;
                    return false;
                }
            }
        }


        /// <summary>
        /// One DELETE per interno on the shared connection and transaction, so deletions commit or
        /// are abandoned together with the inserts of GuardarDataSet.
        /// </summary>
        private static void BorrarInternosDeTabla(IDbConnection conexion,IDbTransaction transaccion,string tabla,IEnumerable<string> internosABorrar)
        {
            foreach (string interno in internosABorrar)
            {
                using(IDbCommand deleteCommand=conexion.CreateCommand())
                {
                    deleteCommand.Transaction=transaccion;
                    deleteCommand.CommandText = @"DELETE FROM " + DelimitarNombre(tabla) + " WHERE interno=@interno";
                    deleteCommand.AgregarParametro("@interno",interno);
                    deleteCommand.ExecuteNonQuery();
                }
            }
        }

        /// <summary>
        /// Inserts the rows whose interno is in internosAInsertar into the table named by
        /// TableName, using only the columns the destination also has.
        /// </summary>
        private static void GrabarDatosDeDataTable(IDbConnection conexion, IDbTransaction transaccion
            ,DataTable dataTable,IEnumerable<string> internosAInsertar)
        {
            //traer los campos reales de la tabla en sistema
            List<string> listaCamposReales = new List<string>();
            using(IDbCommand cmd=conexion.CreateCommand())
            {
                cmd.Transaction=transaccion;
                cmd.CommandText="SELECT TOP 1 * FROM "+DelimitarNombre(dataTable.TableName);
                DataTable schema = new DataTable();
                using (IDataReader reader=cmd.ExecuteReader())
                {
                    schema.Load(reader);
                }
                // Columns are kept in DataTable order and dropped when absent from the
                // destination; source columns interno, a, b against destination columns interno,
                // b, c give "INSERT INTO [t] (interno,b) VALUES (@interno,@b)".
                foreach(DataColumn col in dataTable.Columns)
                {
                    if (dataTable.TableName=="subitems" && col.ColumnName=="id") continue; //auto campo
                    if(schema.Columns.Contains(col.ColumnName)) listaCamposReales.Add(col.ColumnName);
                }
            }
            StringBuilder sbCampos=new StringBuilder("INSERT INTO "+DelimitarNombre(dataTable.TableName)+" (");
            StringBuilder sbValores=new StringBuilder("VALUES (");
            for (int i=0;i<listaCamposReales.Count;i++)
            {
                sbCampos.Append(listaCamposReales[i]);
                sbValores.Append("@"+listaCamposReales[i]);
                if(i+1!=listaCamposReales.Count)
                {
                    sbCampos.Append(",");
                    sbValores.Append(",");
                }
            }
            sbCampos.Append(") ");
            sbValores.Append(")");
            string comandoInsert=sbCampos.ToString()+sbValores.ToString();
            // Every row gets a fresh command with the shared text and parameters named after the
            // columns, taking that row's values, DBNull included.
            foreach (DataRow dataRow in dataTable.Rows)
            {
                // Rows of other internos in the DataSet are not written, so a caller can save a
                // subset of what was loaded.
                if (!internosAInsertar.Contains(dataRow["interno"])) continue;
                using(var insertCommand=conexion.CreateCommand())
                {
                    insertCommand.Transaction=transaccion;
                    insertCommand.CommandText=comandoInsert;
                    foreach(string campo in listaCamposReales)
                    {
                        insertCommand.AgregarParametro("@"+campo,dataRow[campo]);
                    }
                    insertCommand.ExecuteNonQuery();
                }   
            }
        }

        /// <summary>
        /// Deletes each listed interno from every non-caratula table named in the DataSet, then
        /// from caratula, then inserts table by table in DataSet order. Tables are addressed by
        /// TableName, so the DataSet must use the destination names.
        /// </summary>
        public static void GuardarDataSet(IList<string> internosAInsertar, DataSet dataSet)
        {
            using (IDbConnection conexion = CrearConexion())
            {
                conexion.Open();
                using (IDbTransaction transaccion = conexion.BeginTransaction())
                {
                    //borrar de todas las tablas excepto caratula
                    foreach (DataTable dataTable in dataSet.Tables)
                    {
                        // Child tables are cleared before caratula, and caratula is cleared even
                        // if the DataSet lacks that table.
                        if (dataTable.TableName != "caratula")
                        {
                            BorrarInternosDeTabla(conexion, transaccion, dataTable.TableName, internosAInsertar);
                        }
                    }
                    //borrar de caratula
                    BorrarInternosDeTabla(conexion, transaccion, "caratula", internosAInsertar);
                    //grabar
                    foreach (DataTable dataTable in dataSet.Tables)
                    {
                        // Setting the sort changes the caller's DefaultView; ToTable returns a
                        // copy in ascending id order, and because id itself is not inserted, this
                        // keeps subitems written in their original id sequence.
                        if (dataTable.TableName == "subitems")
                        {
                            //el orden es importante para subitems
                            dataTable.DefaultView.Sort = "id ASC";
                            DataTable clonTable = dataTable.DefaultView.ToTable("subitems");
                            GrabarDatosDeDataTable(conexion, transaccion, clonTable, internosAInsertar);
                        }
                        else
                        {
                            GrabarDatosDeDataTable(conexion, transaccion, dataTable, internosAInsertar);
                        }
                    }


                    // Reached only when every delete and insert succeeded; otherwise the
                    // transaction is disposed without being committed.
                    transaccion.Commit();
                }
            }
        }
    }
}
