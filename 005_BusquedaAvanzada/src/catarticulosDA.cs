/*
 * Reads and writes article catalogue rows, their extra information and suffix lists, mostly
 * through stored procedures and in two places through plain SQL text. The instance methods that
 * run a command get it from the DaoBase helpers and execute it. In a finally block they then call
 * closeConnection, closeCmd and checkOK, and most of the reader methods also call closeDataReader.
 * Rows flow from a reader into catarticulos objects through loadcatarticulos or
 * loadcatarticulosParaExcel, so each query feeding those mappers must return every column they
 * name. Failures mostly go to setError and become -1, null, false or an empty list, while
 * selectInformacionComp and selectPorCatalogo show message boxes instead. The static
 * selectPorCatalogo opens its own connection from Configuracion and can run against SQL Server or
 * a Jet database.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using BusquedaExtra.DA;
using Privenex.Persistence;
using Privenex.Persistence.Connection;
using Privenex.Util.Crud;
using Privenex.DamNet;
using BusquedaExtra.Entities;

namespace Privenex.CargaMasiva.Net.DAL.DA
{
    /// <summary>
    /// Table: [catarticulos] DataAcces Class.
    /// </summary>
    public class catarticulosDA : DaoBase
    {
        /// <summary>
        /// Returns one informacionComp for each articulo_informacion row that matches both keys, in
        /// the order the database returns them. When no row matches, the result is an empty list.
        /// When any exception occurs, the result is null after a message box, so callers must
        /// handle both cases. Convert.ToString turns a DBNull column into an empty string, so the
        /// three fields of each item are never null.
        /// </summary>
        public List<informacionComp> selectInformacionComp(string catalogo, string articulo)
        {
            SqlCommand oCmd = null;         
            try
            {
                // The two keys are passed as parameters rather than joined into the SQL text.
                // AddWithValue infers a string parameter type from the C# string arguments.
                oCmd = getSqlCommandText("select id,descripcion,valor from articulo_informacion where idcatalogo=@catalogo and idarticulo=@articulo");
                oCmd.Parameters.AddWithValue("@catalogo", catalogo);
                oCmd.Parameters.AddWithValue("@articulo", articulo);

                // The reader sits in a using block, so it is closed even when the loop throws. The
                // command and its connection are released in the finally block.
                using (SqlDataReader dr = oCmd.ExecuteReader())
                {
                    // The list is created inside the reader block, so it exists only once the
                    // query has run. Returning it from inside the using block still disposes the
                    // reader before the finally block runs.
                    List<informacionComp> lst = new List<informacionComp>();
                    while (dr.Read())
                    {
                        informacionComp info = new informacionComp();
                        info.id = Convert.ToString(dr["id"]);
                        info.descripcion = Convert.ToString(dr["descripcion"]);
                        info.valor = Convert.ToString(dr["valor"]);

                        lst.Add(info);
                    }
                    return lst;
                }
                
            }
            catch (Exception exc)
            {
                // exc.ToString() includes the exception type, the message and the stack trace. The
                // method then returns null instead of rethrowing, and the finally block still runs
                // its cleanup calls.
                System.Windows.Forms.MessageBox.Show(exc.ToString());
                return null;
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }
            
        }
        /// <summary>
        /// Replaces all extra information of one article. Every existing row for the catalogue and
        /// article pair is deleted first, then each item in the list is inserted again, all in one
        /// transaction: a failure partway through leaves the article with the rows it had.
        /// </summary>
        public bool updateInformacionArticulo(string catalogo, string articulo, IList<informacionComp> informacion)
        {
            SqlCommand oCmd = null;
            SqlTransaction oTran = null;
           
            try
            {
                // The delete is built first. The transaction is begun on this command's connection
                // before anything executes, so the delete and every insert that follows fall under
                // it.
                oCmd = getSqlCommandText("delete from articulo_informacion where idcatalogo=@catalogo and idarticulo=@articulo");
                // BeginTransaction needs an open connection, so getSqlCommandText must hand back a
                // command whose connection is already open. Once a local transaction is pending,
                // SqlClient refuses to run any command on that connection unless the command's
                // Transaction is set. That is why the delete and each insert command are given
                // oTran.
                oTran = oCmd.Connection.BeginTransaction();
                oCmd.Transaction = oTran;
                oCmd.Parameters.AddWithValue("@catalogo", catalogo);
                oCmd.Parameters.AddWithValue("@articulo", articulo);
                oCmd.ExecuteNonQuery();
                // An empty list is allowed. It leaves the article with no extra information and
                // still returns true. A null list throws after the delete, which is then rolled
                // back, and the method returns false.
                foreach (informacionComp a in informacion)
                {
                    // The previous command is closed before a new one is fetched for each item, so
                    // only one command is held at a time. The new command must sit on the same
                    // connection as oTran, or SqlClient rejects the assignment when the command
                    // executes, and the method returns false.
                    closeCmd(oCmd);
                    // The insert names no columns, so the five values must follow the table's
                    // column order: catalogue, article, id, descripcion, valor. Two items with the
                    // same id are both inserted unless a table constraint rejects the second one.
                    // In that case the whole replacement is undone and the method returns false.
                    oCmd = getSqlCommandText("insert into articulo_informacion values (@catalogo,@articulo,@id,@descripcion,@valor)");
                    oCmd.Transaction = oTran;
                    oCmd.Parameters.AddWithValue("@catalogo", catalogo);
                    oCmd.Parameters.AddWithValue("@articulo", articulo);
                    // If an item's id, descripcion or valor is null, AddWithValue creates a
                    // parameter whose Value is null. SqlClient treats such a parameter as not
                    // supplied, so the insert throws and the method returns false.
                    oCmd.Parameters.AddWithValue("@id", a.id);
                    oCmd.Parameters.AddWithValue("@descripcion", a.descripcion);
                    oCmd.Parameters.AddWithValue("@valor", a.valor);
                    oCmd.ExecuteNonQuery();
                }
                // Commit is reached only after the delete and every insert ran without an
                // exception. Example: an article with three old rows and a list of two items ends
                // up with exactly those two rows. If the second insert fails, the three old rows
                // remain.
                oTran.Commit();
                return true;
            }
            catch (Exception)
            {
                
                // The exception is dropped, so false is the only sign of failure. Nothing is
                // logged, and nothing is shown to the user. Closing the connection below rolls
                // back the transaction.
                return false;
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }
        }
        /// <summary>
        /// Inserta una instancia de tipo 'catarticulos' en la base de datos.
        /// </summary>
        public int insert(catarticulos catarticulos)
        {
            SqlCommand oCmd = null;
            try
            {

                // Sends each listed property of the object to sp_catarticulosInsert by name, so
                // these parameter names must match the procedure's own. LNA, which
                // loadcatarticulos reads, is not among them.
                oCmd = getSqlCommandSP("sp_catarticulosInsert");
                oCmd.Parameters.AddWithValue("@IdCatalogo", catarticulos.IdCatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", catarticulos.IDARTICULO);
                oCmd.Parameters.AddWithValue("@ncm", catarticulos.ncm);
                oCmd.Parameters.AddWithValue("@IdUnidad", catarticulos.IdUnidad);
                oCmd.Parameters.AddWithValue("@Cantidad", catarticulos.Cantidad);
                oCmd.Parameters.AddWithValue("@Preciounitario", catarticulos.Preciounitario);
                oCmd.Parameters.AddWithValue("@Estadistica", catarticulos.Estadistica);
                oCmd.Parameters.AddWithValue("@valorrelacionestadistica", catarticulos.valorrelacionestadistica);
                oCmd.Parameters.AddWithValue("@IdPais", catarticulos.IdPais);
                oCmd.Parameters.AddWithValue("@EstadoMerc", catarticulos.EstadoMerc);
                oCmd.Parameters.AddWithValue("@Sufijos", catarticulos.Sufijos);
                oCmd.Parameters.AddWithValue("@descripcion", catarticulos.descripcion);
                oCmd.Parameters.AddWithValue("@Biendeuso", catarticulos.Biendeuso);
                oCmd.Parameters.AddWithValue("@codprorrateo", catarticulos.codprorrateo);
                oCmd.Parameters.AddWithValue("@insumostemp", catarticulos.insumostemp);
                oCmd.Parameters.AddWithValue("@insumosacons", catarticulos.insumosacons);
                oCmd.Parameters.AddWithValue("@cancelaciones", catarticulos.cancelaciones);
                oCmd.Parameters.AddWithValue("@cancCantidad", catarticulos.cancCantidad);
                oCmd.Parameters.AddWithValue("@cancnroitem", catarticulos.cancnroitem);
                oCmd.Parameters.AddWithValue("@cancnrosubitem", catarticulos.cancnrosubitem);
                oCmd.Parameters.AddWithValue("@deresp", catarticulos.deresp);
                oCmd.Parameters.AddWithValue("@valorderesp", catarticulos.valorderesp);
                oCmd.Parameters.AddWithValue("@lapi", catarticulos.lapi);
                oCmd.Parameters.AddWithValue("@KGNETO", catarticulos.KGNETO);
                oCmd.Parameters.AddWithValue("@FOB", catarticulos.FOB);
                oCmd.Parameters.AddWithValue("@ITFILLER", catarticulos.ITFILLER);
                oCmd.Parameters.AddWithValue("@otros", catarticulos.otros);
                oCmd.Parameters.AddWithValue("@codigoean", catarticulos.codigoean);
                oCmd.Parameters.AddWithValue("@ArtKgUnitario", catarticulos.ArtKgUnitario);
                oCmd.Parameters.AddWithValue("@ONCCACategoria", catarticulos.ONCCACategoria);
                oCmd.Parameters.AddWithValue("@ONCCACortes", catarticulos.ONCCACortes);
                oCmd.Parameters.AddWithValue("@usuario", catarticulos.usuario);
                oCmd.Parameters.AddWithValue("@fecha", catarticulos.fecha);
                oCmd.Parameters.AddWithValue("@estado", catarticulos.estado);
                oCmd.Parameters.AddWithValue("@idpaisproc", catarticulos.idpaisproc);
                oCmd.Parameters.AddWithValue("@naladisa", catarticulos.naladisa);
                oCmd.Parameters.AddWithValue("@Descripcion_Maria", catarticulos.Descripcion_Maria);
                oCmd.Parameters.AddWithValue("@observacion1", catarticulos.observacion1);
                oCmd.Parameters.AddWithValue("@observacion2", catarticulos.observacion2);
                oCmd.Parameters.AddWithValue("@observacion3", catarticulos.observacion3);
                oCmd.Parameters.AddWithValue("@observacion4", catarticulos.observacion4);
                oCmd.Parameters.AddWithValue("@observacion5", catarticulos.observacion5);
                oCmd.Parameters.AddWithValue("@observacion6", catarticulos.observacion6);
                oCmd.Parameters.AddWithValue("@observacion7", catarticulos.observacion7);
                oCmd.Parameters.AddWithValue("@observacion8", catarticulos.observacion8);
                oCmd.Parameters.AddWithValue("@observacion9", catarticulos.observacion9);
                // A ReturnValue parameter receives the integer the procedure passes to RETURN. Its
                // Value is read only after ExecuteNonQuery completes, which is when the value
                // becomes available.
                SqlParameter returnValue = oCmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                returnValue.Direction = System.Data.ParameterDirection.ReturnValue;
                oCmd.ExecuteNonQuery(); int retorno = Convert.ToInt32(returnValue.Value);

                // A positive code counts as failure: it is logged as a bare "Error" and mapped to
                // -1. Zero or a negative code is returned unchanged. Example: RETURN 0 gives 0,
                // RETURN 2 gives -1, and RETURN -5 reaches the caller as -5.
                if (retorno > 0)
                {
                    Privenex.Util.Log.Logger.Error("Error");
                    return -1;
                }
                else
                    return retorno;
            }
            catch (System.Exception exc)
            {
                // setError receives the exception and the inherited _message. Nothing is returned
                // here, so control passes through the finally block to the -1 at the end of the
                // method.
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }

            // Reached only when the catch above ran, because every path through the try block
            // returns.
            return -1;

        }

        /// <summary>
        /// Modifica una instancia de tipo 'catarticulos' en la base de datos.
        /// </summary>
        public int update(catarticulos catarticulos)
        {
            SqlCommand oCmd = null;
            try
            {


                // Sends the same parameters as insert to sp_catarticulosUpdate, so the object must
                // carry both key fields to identify the row. The row count from ExecuteNonQuery is
                // returned as it is. If the procedure turns row counting off, that count is -1,
                // the same value the method returns after an exception.
                oCmd = getSqlCommandSP("sp_catarticulosUpdate");
                oCmd.Parameters.AddWithValue("@IdCatalogo", catarticulos.IdCatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", catarticulos.IDARTICULO);
                oCmd.Parameters.AddWithValue("@ncm", catarticulos.ncm);
                oCmd.Parameters.AddWithValue("@IdUnidad", catarticulos.IdUnidad);
                oCmd.Parameters.AddWithValue("@Cantidad", catarticulos.Cantidad);
                oCmd.Parameters.AddWithValue("@Preciounitario", catarticulos.Preciounitario);
                oCmd.Parameters.AddWithValue("@Estadistica", catarticulos.Estadistica);
                oCmd.Parameters.AddWithValue("@valorrelacionestadistica", catarticulos.valorrelacionestadistica);
                oCmd.Parameters.AddWithValue("@IdPais", catarticulos.IdPais);
                oCmd.Parameters.AddWithValue("@EstadoMerc", catarticulos.EstadoMerc);
                oCmd.Parameters.AddWithValue("@Sufijos", catarticulos.Sufijos);
                oCmd.Parameters.AddWithValue("@descripcion", catarticulos.descripcion);
                oCmd.Parameters.AddWithValue("@Biendeuso", catarticulos.Biendeuso);
                oCmd.Parameters.AddWithValue("@codprorrateo", catarticulos.codprorrateo);
                oCmd.Parameters.AddWithValue("@insumostemp", catarticulos.insumostemp);
                oCmd.Parameters.AddWithValue("@insumosacons", catarticulos.insumosacons);
                oCmd.Parameters.AddWithValue("@cancelaciones", catarticulos.cancelaciones);
                oCmd.Parameters.AddWithValue("@cancCantidad", catarticulos.cancCantidad);
                oCmd.Parameters.AddWithValue("@cancnroitem", catarticulos.cancnroitem);
                oCmd.Parameters.AddWithValue("@cancnrosubitem", catarticulos.cancnrosubitem);
                oCmd.Parameters.AddWithValue("@deresp", catarticulos.deresp);
                oCmd.Parameters.AddWithValue("@valorderesp", catarticulos.valorderesp);
                oCmd.Parameters.AddWithValue("@lapi", catarticulos.lapi);
                oCmd.Parameters.AddWithValue("@KGNETO", catarticulos.KGNETO);
                oCmd.Parameters.AddWithValue("@FOB", catarticulos.FOB);
                oCmd.Parameters.AddWithValue("@ITFILLER", catarticulos.ITFILLER);
                oCmd.Parameters.AddWithValue("@otros", catarticulos.otros);
                oCmd.Parameters.AddWithValue("@codigoean", catarticulos.codigoean);
                oCmd.Parameters.AddWithValue("@ArtKgUnitario", catarticulos.ArtKgUnitario);
                oCmd.Parameters.AddWithValue("@ONCCACategoria", catarticulos.ONCCACategoria);
                oCmd.Parameters.AddWithValue("@ONCCACortes", catarticulos.ONCCACortes);
                oCmd.Parameters.AddWithValue("@usuario", catarticulos.usuario);
                oCmd.Parameters.AddWithValue("@fecha", catarticulos.fecha);
                oCmd.Parameters.AddWithValue("@estado", catarticulos.estado);
                oCmd.Parameters.AddWithValue("@idpaisproc", catarticulos.idpaisproc);
                oCmd.Parameters.AddWithValue("@naladisa", catarticulos.naladisa);
                oCmd.Parameters.AddWithValue("@Descripcion_Maria", catarticulos.Descripcion_Maria);
                oCmd.Parameters.AddWithValue("@observacion1", catarticulos.observacion1);
                oCmd.Parameters.AddWithValue("@observacion2", catarticulos.observacion2);
                oCmd.Parameters.AddWithValue("@observacion3", catarticulos.observacion3);
                oCmd.Parameters.AddWithValue("@observacion4", catarticulos.observacion4);
                oCmd.Parameters.AddWithValue("@observacion5", catarticulos.observacion5);
                oCmd.Parameters.AddWithValue("@observacion6", catarticulos.observacion6);
                oCmd.Parameters.AddWithValue("@observacion7", catarticulos.observacion7);
                oCmd.Parameters.AddWithValue("@observacion8", catarticulos.observacion8);
                oCmd.Parameters.AddWithValue("@observacion9", catarticulos.observacion9);
                return oCmd.ExecuteNonQuery();
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }

            return -1;

        }



        public List<catarticulos> selectBy(ICRUD form)
        {
            List<catarticulos> list;

            if (form == null)
            {
                list = selectAll();
                return list;
            }

            if (form.getID() == -1 && form.getID2() == -1)
            {
                list = selectAll();

            }
            else
            {
                list = selectAll();
            }

            return list;
        }

        public static List<catarticulos> selectBy(int id1, int id2)
        {
            return null;
        }

        /// <summary>
        /// Crea una instancia de tipo 'catarticulos' en memoria.
        /// </summary>

        public catarticulos create(string idcatalogo, string idarticulo, string ncm, string idunidad, double cantidad, double preciounitario, string estadistica, double valorrelacionestadistica, string idpais, string estadomerc, string sufijos, string descripcion, string biendeuso, string codprorrateo, string insumostemp, string insumosacons, string cancelaciones, string canccantidad, string cancnroitem, string cancnrosubitem, string deresp, string valorderesp, string lapi, double kgneto, double fob, string itfiller, string otros, string codigoean, double artkgunitario, string onccacategoria, string onccacortes, string usuario, DateTime fecha, string estado, string idpaisproc, string naladisa, string descripcion_maria, string observacion1, string observacion2, string observacion3, string observacion4, string observacion5, string observacion6, string observacion7, string observacion8, string observacion9)
        {
            // Runs the same insert procedure as insert, but from separate arguments, and returns a
            // new catarticulos only after the procedure reports success. The object is filled from
            // the arguments, not read back from the database. Any value the procedure computes or
            // defaults is therefore not reflected, and LNA keeps its default. A null result means
            // either a positive return code or an exception.
            SqlCommand oCmd = null;
            try
            {

                oCmd = getSqlCommandSP("sp_catarticulosInsert");
                oCmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", idarticulo);
                oCmd.Parameters.AddWithValue("@ncm", ncm);
                oCmd.Parameters.AddWithValue("@IdUnidad", idunidad);
                oCmd.Parameters.AddWithValue("@Cantidad", cantidad);
                oCmd.Parameters.AddWithValue("@Preciounitario", preciounitario);
                oCmd.Parameters.AddWithValue("@Estadistica", estadistica);
                oCmd.Parameters.AddWithValue("@valorrelacionestadistica", valorrelacionestadistica);
                oCmd.Parameters.AddWithValue("@IdPais", idpais);
                oCmd.Parameters.AddWithValue("@EstadoMerc", estadomerc);
                oCmd.Parameters.AddWithValue("@Sufijos", sufijos);
                oCmd.Parameters.AddWithValue("@descripcion", descripcion);
                oCmd.Parameters.AddWithValue("@Biendeuso", biendeuso);
                oCmd.Parameters.AddWithValue("@codprorrateo", codprorrateo);
                oCmd.Parameters.AddWithValue("@insumostemp", insumostemp);
                oCmd.Parameters.AddWithValue("@insumosacons", insumosacons);
                oCmd.Parameters.AddWithValue("@cancelaciones", cancelaciones);
                oCmd.Parameters.AddWithValue("@cancCantidad", canccantidad);
                oCmd.Parameters.AddWithValue("@cancnroitem", cancnroitem);
                oCmd.Parameters.AddWithValue("@cancnrosubitem", cancnrosubitem);
                oCmd.Parameters.AddWithValue("@deresp", deresp);
                oCmd.Parameters.AddWithValue("@valorderesp", valorderesp);
                oCmd.Parameters.AddWithValue("@lapi", lapi);
                oCmd.Parameters.AddWithValue("@KGNETO", kgneto);
                oCmd.Parameters.AddWithValue("@FOB", fob);
                oCmd.Parameters.AddWithValue("@ITFILLER", itfiller);
                oCmd.Parameters.AddWithValue("@otros", otros);
                oCmd.Parameters.AddWithValue("@codigoean", codigoean);
                oCmd.Parameters.AddWithValue("@ArtKgUnitario", artkgunitario);
                oCmd.Parameters.AddWithValue("@ONCCACategoria", onccacategoria);
                oCmd.Parameters.AddWithValue("@ONCCACortes", onccacortes);
                oCmd.Parameters.AddWithValue("@usuario", usuario);
                oCmd.Parameters.AddWithValue("@fecha", fecha);
                oCmd.Parameters.AddWithValue("@estado", estado);
                oCmd.Parameters.AddWithValue("@idpaisproc", idpaisproc);
                oCmd.Parameters.AddWithValue("@naladisa", naladisa);
                oCmd.Parameters.AddWithValue("@Descripcion_Maria", descripcion_maria);
                oCmd.Parameters.AddWithValue("@observacion1", observacion1);
                oCmd.Parameters.AddWithValue("@observacion2", observacion2);
                oCmd.Parameters.AddWithValue("@observacion3", observacion3);
                oCmd.Parameters.AddWithValue("@observacion4", observacion4);
                oCmd.Parameters.AddWithValue("@observacion5", observacion5);
                oCmd.Parameters.AddWithValue("@observacion6", observacion6);
                oCmd.Parameters.AddWithValue("@observacion7", observacion7);
                oCmd.Parameters.AddWithValue("@observacion8", observacion8);
                oCmd.Parameters.AddWithValue("@observacion9", observacion9);
                // A positive return value from the procedure means the insert failed; it is
                // logged and null is returned, as in insert.
                SqlParameter returnValue = oCmd.Parameters.Add("@Return", System.Data.SqlDbType.Int);
                returnValue.Direction = System.Data.ParameterDirection.ReturnValue;
                oCmd.ExecuteNonQuery();
                if (Convert.ToInt32(returnValue.Value) > 0)
                {
                    Privenex.Util.Log.Logger.Error("Error");
                    return null;
                }
                // The object is built only on the success path, so a failed insert never leaves a
                // partly filled instance behind.
                catarticulos vo = new catarticulos();
                vo.IdCatalogo = idcatalogo;
                vo.IDARTICULO = idarticulo;
                vo.ncm = ncm;
                vo.IdUnidad = idunidad;
                vo.Cantidad = cantidad;
                vo.Preciounitario = preciounitario;
                vo.Estadistica = estadistica;
                vo.valorrelacionestadistica = valorrelacionestadistica;
                vo.IdPais = idpais;
                vo.EstadoMerc = estadomerc;
                vo.Sufijos = sufijos;
                vo.descripcion = descripcion;
                vo.Biendeuso = biendeuso;
                vo.codprorrateo = codprorrateo;
                vo.insumostemp = insumostemp;
                vo.insumosacons = insumosacons;
                vo.cancelaciones = cancelaciones;
                vo.cancCantidad = canccantidad;
                vo.cancnroitem = cancnroitem;
                vo.cancnrosubitem = cancnrosubitem;
                vo.deresp = deresp;
                vo.valorderesp = valorderesp;
                vo.lapi = lapi;
                vo.KGNETO = kgneto;
                vo.FOB = fob;
                vo.ITFILLER = itfiller;
                vo.otros = otros;
                vo.codigoean = codigoean;
                vo.ArtKgUnitario = artkgunitario;
                vo.ONCCACategoria = onccacategoria;
                vo.ONCCACortes = onccacortes;
                vo.usuario = usuario;
                vo.fecha = fecha;
                vo.estado = estado;
                vo.idpaisproc = idpaisproc;
                vo.naladisa = naladisa;
                vo.Descripcion_Maria = descripcion_maria;
                vo.observacion1 = observacion1;
                vo.observacion2 = observacion2;
                vo.observacion3 = observacion3;
                vo.observacion4 = observacion4;
                vo.observacion5 = observacion5;
                vo.observacion6 = observacion6;
                vo.observacion7 = observacion7;
                vo.observacion8 = observacion8;
                vo.observacion9 = observacion9;
                return vo;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }

            return null;
        }

        /// <summary>
        /// Passes every argument to sp_catarticulosLoadDynamically and maps each returned row with
        /// loadcatarticulos. The double and DateTime arguments cannot be null, so they always reach
        /// the procedure with a value, for example 0 for an amount the caller does not care about.
        /// How the procedure treats such values decides which rows match.
        /// </summary>
        public List<catarticulos> selectBy(string idcatalogo, string idarticulo, string ncm, string idunidad, double cantidad, double preciounitario, string estadistica, double valorrelacionestadistica, string idpais, string estadomerc, string sufijos, string descripcion, string biendeuso, string codprorrateo, string insumostemp, string insumosacons, string cancelaciones, string canccantidad, string cancnroitem, string cancnrosubitem, string deresp, string valorderesp, string lapi, double kgneto, double fob, string itfiller, string otros, string codigoean, double artkgunitario, string onccacategoria, string onccacortes, string usuario, DateTime fecha, string estado, string idpaisproc, string naladisa, string descripcion_maria, string observacion1, string observacion2, string observacion3, string observacion4, string observacion5, string observacion6, string observacion7, string observacion8, string observacion9)
        {
            SqlDataReader dr = null;
            SqlCommand oCmd = null;
            List<catarticulos> lstVO = new List<catarticulos>();

            try
            {

                oCmd = getSqlCommandSP("sp_catarticulosLoadDynamically");
                oCmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", idarticulo);
                oCmd.Parameters.AddWithValue("@ncm", ncm);
                oCmd.Parameters.AddWithValue("@IdUnidad", idunidad);
                oCmd.Parameters.AddWithValue("@Cantidad", cantidad);
                oCmd.Parameters.AddWithValue("@Preciounitario", preciounitario);
                oCmd.Parameters.AddWithValue("@Estadistica", estadistica);
                oCmd.Parameters.AddWithValue("@valorrelacionestadistica", valorrelacionestadistica);
                oCmd.Parameters.AddWithValue("@IdPais", idpais);
                oCmd.Parameters.AddWithValue("@EstadoMerc", estadomerc);
                oCmd.Parameters.AddWithValue("@Sufijos", sufijos);
                oCmd.Parameters.AddWithValue("@descripcion", descripcion);
                oCmd.Parameters.AddWithValue("@Biendeuso", biendeuso);
                oCmd.Parameters.AddWithValue("@codprorrateo", codprorrateo);
                oCmd.Parameters.AddWithValue("@insumostemp", insumostemp);
                oCmd.Parameters.AddWithValue("@insumosacons", insumosacons);
                oCmd.Parameters.AddWithValue("@cancelaciones", cancelaciones);
                oCmd.Parameters.AddWithValue("@cancCantidad", canccantidad);
                oCmd.Parameters.AddWithValue("@cancnroitem", cancnroitem);
                oCmd.Parameters.AddWithValue("@cancnrosubitem", cancnrosubitem);
                oCmd.Parameters.AddWithValue("@deresp", deresp);
                oCmd.Parameters.AddWithValue("@valorderesp", valorderesp);
                oCmd.Parameters.AddWithValue("@lapi", lapi);
                oCmd.Parameters.AddWithValue("@KGNETO", kgneto);
                oCmd.Parameters.AddWithValue("@FOB", fob);
                oCmd.Parameters.AddWithValue("@ITFILLER", itfiller);
                oCmd.Parameters.AddWithValue("@otros", otros);
                oCmd.Parameters.AddWithValue("@codigoean", codigoean);
                oCmd.Parameters.AddWithValue("@ArtKgUnitario", artkgunitario);
                oCmd.Parameters.AddWithValue("@ONCCACategoria", onccacategoria);
                oCmd.Parameters.AddWithValue("@ONCCACortes", onccacortes);
                oCmd.Parameters.AddWithValue("@usuario", usuario);
                oCmd.Parameters.AddWithValue("@fecha", fecha);
                oCmd.Parameters.AddWithValue("@estado", estado);
                oCmd.Parameters.AddWithValue("@idpaisproc", idpaisproc);
                oCmd.Parameters.AddWithValue("@naladisa", naladisa);
                oCmd.Parameters.AddWithValue("@Descripcion_Maria", descripcion_maria);
                oCmd.Parameters.AddWithValue("@observacion1", observacion1);
                oCmd.Parameters.AddWithValue("@observacion2", observacion2);
                oCmd.Parameters.AddWithValue("@observacion3", observacion3);
                oCmd.Parameters.AddWithValue("@observacion4", observacion4);
                oCmd.Parameters.AddWithValue("@observacion5", observacion5);
                oCmd.Parameters.AddWithValue("@observacion6", observacion6);
                oCmd.Parameters.AddWithValue("@observacion7", observacion7);
                oCmd.Parameters.AddWithValue("@observacion8", observacion8);
                oCmd.Parameters.AddWithValue("@observacion9", observacion9);
                // The reader stays open while the rows are mapped. It is closed in the finally
                // block, after the connection and command calls.
                dr = oCmd.ExecuteReader();

                while (dr.Read())
                {
                    catarticulos vo = loadcatarticulos(dr);
                    lstVO.Add(vo);
                }
                return lstVO;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }

            // Reached after an exception, when lstVO may already hold the rows mapped before the
            // failure. A partial result and a complete one therefore look the same to the caller.
            // An empty list can mean either no match or a failure at the first step.
            return lstVO;
        }


        /// <summary>
        /// Loads every row that sp_catarticulosLoadAll returns, with no filter, and builds one
        /// catarticulos per row through loadcatarticulos, all held in memory at once.
        /// </summary>
        public List<catarticulos> selectAll()
        {
            SqlDataReader dr = null;
            SqlCommand oCmd = null;
            List<catarticulos> lstVO = new List<catarticulos>();

            try
            {
                oCmd = getSqlCommandSP("sp_catarticulosLoadAll");
                dr = oCmd.ExecuteReader();

                while (dr.Read())
                {
                    catarticulos vo = loadcatarticulos(dr);
                    lstVO.Add(vo);
                }
                return lstVO;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }

            // As in the dynamic search, an exception leaves lstVO with whatever rows were mapped
            // so far, possibly none. That list is returned instead of null.
            return lstVO;
        }

        /// <summary>
        /// Elimina una instancia de tipo 'catarticulos' en la base de datos.
        /// </summary>
        public int deleteById(string idcatalogo, string idarticulo)
        {
            // Deletes by the two-part key through sp_catarticulosDelete and returns the count
            // ExecuteNonQuery reports. Whether a key that matches nothing gives 0 depends on how
            // the procedure reports row counts. An exception gives -1.
            SqlCommand oCmd = null;
            try
            {


                oCmd = getSqlCommandSP("sp_catarticulosDelete");
                oCmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", idarticulo);
                return oCmd.ExecuteNonQuery();
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }

            return -1;

        }

        /// <summary>
        /// Elimina una instancia de tipo 'catarticulos' en la base de datos.
        /// </summary>

        public int delete(catarticulos catarticulos)
        {
            // Uses the same procedure and gives the same results as deleteById, with the keys
            // taken from the object's IdCatalogo and IDARTICULO. A null object throws inside the
            // try block, so it is reported through setError and the method returns -1.
            SqlCommand oCmd = null;
            try
            {


                oCmd = getSqlCommandSP("sp_catarticulosDelete");

                oCmd.Parameters.AddWithValue("@IdCatalogo", catarticulos.IdCatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", catarticulos.IDARTICULO);
                return oCmd.ExecuteNonQuery();
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }

            return -1;

        }

        /// <summary>
        /// Busca una instancia de tipo 'catarticulos' por su llave primaria.
        /// </summary>

        public catarticulos selectById(string idcatalogo, string idarticulo)
        {

            // Maps only the first row the key lookup returns and ignores any further rows. Null is
            // returned both when no row matches and, through the catch and the final return, when
            // the lookup fails.
            SqlDataReader dr = null;
            SqlCommand oCmd = null;

            try
            {

                oCmd = getSqlCommandSP("sp_catarticulosLoadByPrimaryKey");
                oCmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", idarticulo);
                dr = oCmd.ExecuteReader();

                if (dr.Read())
                {
                    catarticulos vo = loadcatarticulos(dr);
                    return vo;
                }
                else
                    return null;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }

            return null;
        }


        public bool existById(string idcatalogo, string idarticulo)
        {

            // Runs the same key lookup as selectById but only checks whether a first row exists,
            // without mapping it. It therefore still works if the procedure's columns stop
            // matching loadcatarticulos. False covers both a missing row and an exception.
            SqlDataReader dr = null;
            SqlCommand oCmd = null;

            try
            {

                oCmd = getSqlCommandSP("sp_catarticulosLoadByPrimaryKey");
                oCmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", idarticulo);
                dr = oCmd.ExecuteReader();

                if (dr.Read())
                {
                    return true;
                }
                else
                    return false;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
                return false;
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }
        }

        /// <summary>
        /// Carga una instancia de 'catarticulos' desde un 'SqlDataReader'.
        /// </summary>

        public catarticulos loadcatarticulos(SqlDataReader dr)
        {
            // Reads the current row of a reader, so the caller must already have called Read and
            // got true. Each column is looked up by name, and a name missing from the result set
            // makes the indexer throw IndexOutOfRangeException. Every procedure feeding this
            // method must therefore return all of these columns, lna included. A DBNull column
            // leaves the property at whatever catarticulos initializes it to.
            catarticulos vo = new catarticulos();

            if (!Convert.IsDBNull(dr["IdCatalogo"]))
            {
                vo.IdCatalogo = dr["IdCatalogo"].ToString();
            }
            if (!Convert.IsDBNull(dr["IDARTICULO"]))
            {
                vo.IDARTICULO = dr["IDARTICULO"].ToString();
            }
            if (!Convert.IsDBNull(dr["ncm"]))
            {
                vo.ncm = dr["ncm"].ToString();
            }
            if (!Convert.IsDBNull(dr["IdUnidad"]))
            {
                vo.IdUnidad = dr["IdUnidad"].ToString();
            }
            if (!Convert.IsDBNull(dr["Cantidad"]))
            {
                vo.Cantidad = Convert.ToDouble(dr["Cantidad"]);
            }
            if (!Convert.IsDBNull(dr["Preciounitario"]))
            {
                vo.Preciounitario = Convert.ToDouble(dr["Preciounitario"]);
            }
            if (!Convert.IsDBNull(dr["Estadistica"]))
            {
                vo.Estadistica = dr["Estadistica"].ToString();
            }
            if (!Convert.IsDBNull(dr["valorrelacionestadistica"]))
            {
                vo.valorrelacionestadistica = Convert.ToDouble(dr["valorrelacionestadistica"]);
            }
            if (!Convert.IsDBNull(dr["IdPais"]))
            {
                vo.IdPais = dr["IdPais"].ToString();
            }
            if (!Convert.IsDBNull(dr["EstadoMerc"])) 
            {
                vo.EstadoMerc = dr["EstadoMerc"].ToString();
            }
            if (!Convert.IsDBNull(dr["Sufijos"]))
            {
                vo.Sufijos = dr["Sufijos"].ToString();
            }
            if (!Convert.IsDBNull(dr["descripcion"]))
            {
                vo.descripcion = dr["descripcion"].ToString();
            }
            // The lna column fills LNA, which none of the write methods in this class send back to
            // the database.
            if (!Convert.IsDBNull(dr["lna"]))
            {
                vo.LNA = dr["lna"].ToString();
            }
            if (!Convert.IsDBNull(dr["Biendeuso"]))
            {
                vo.Biendeuso = dr["Biendeuso"].ToString();
            }
            if (!Convert.IsDBNull(dr["codprorrateo"]))
            {
                vo.codprorrateo = dr["codprorrateo"].ToString();
            }
            if (!Convert.IsDBNull(dr["insumostemp"]))
            {
                vo.insumostemp = dr["insumostemp"].ToString();
            }
            if (!Convert.IsDBNull(dr["insumosacons"]))
            {
                vo.insumosacons = dr["insumosacons"].ToString();
            }
            if (!Convert.IsDBNull(dr["cancelaciones"]))
            {
                vo.cancelaciones = dr["cancelaciones"].ToString();
            }
            if (!Convert.IsDBNull(dr["cancCantidad"]))
            {
                vo.cancCantidad = dr["cancCantidad"].ToString();
            }
            if (!Convert.IsDBNull(dr["cancnroitem"]))
            {
                vo.cancnroitem = dr["cancnroitem"].ToString();
            }
            if (!Convert.IsDBNull(dr["cancnrosubitem"]))
            {
                vo.cancnrosubitem = dr["cancnrosubitem"].ToString();
            }
            if (!Convert.IsDBNull(dr["deresp"]))
            {
                vo.deresp = dr["deresp"].ToString();
            }
            if (!Convert.IsDBNull(dr["valorderesp"]))
            {
                vo.valorderesp = dr["valorderesp"].ToString();
            }
            if (!Convert.IsDBNull(dr["lapi"]))
            {
                vo.lapi = dr["lapi"].ToString();
            }
            if (!Convert.IsDBNull(dr["KGNETO"]))
            {
                vo.KGNETO = Convert.ToDouble(dr["KGNETO"]);
            }
            if (!Convert.IsDBNull(dr["FOB"]))
            {
                vo.FOB = Convert.ToDouble(dr["FOB"]);
            }
            if (!Convert.IsDBNull(dr["ITFILLER"]))
            {
                vo.ITFILLER = dr["ITFILLER"].ToString();
            }
            if (!Convert.IsDBNull(dr["otros"]))
            {
                vo.otros = dr["otros"].ToString();
            }
            if (!Convert.IsDBNull(dr["codigoean"]))
            {
                vo.codigoean = dr["codigoean"].ToString();
            }
            if (!Convert.IsDBNull(dr["ArtKgUnitario"]))
            {
                vo.ArtKgUnitario = Convert.ToDouble(dr["ArtKgUnitario"]);
            }
            if (!Convert.IsDBNull(dr["ONCCACategoria"]))
            {
                vo.ONCCACategoria = dr["ONCCACategoria"].ToString();
            }
            if (!Convert.IsDBNull(dr["ONCCACortes"]))
            {
                vo.ONCCACortes = dr["ONCCACortes"].ToString();
            }
            if (!Convert.IsDBNull(dr["usuario"]))
            {
                vo.usuario = dr["usuario"].ToString();
            }
            if (!Convert.IsDBNull(dr["fecha"]))
            {
                // Convert.ToDateTime takes a datetime column value directly. A string column would
                // have to parse in the current culture, or this line throws.
                vo.fecha = Convert.ToDateTime(dr["fecha"]);
            }
            if (!Convert.IsDBNull(dr["estado"]))
            {
                vo.estado = dr["estado"].ToString();
            }
            if (!Convert.IsDBNull(dr["idpaisproc"]))
            {
                vo.idpaisproc = dr["idpaisproc"].ToString();
            }
            if (!Convert.IsDBNull(dr["naladisa"]))
            {
                vo.naladisa = dr["naladisa"].ToString();
            }
            if (!Convert.IsDBNull(dr["Descripcion_Maria"]))
            {
                vo.Descripcion_Maria = dr["Descripcion_Maria"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion1"]))
            {
                vo.observacion1 = dr["observacion1"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion2"]))
            {
                vo.observacion2 = dr["observacion2"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion3"]))
            {
                vo.observacion3 = dr["observacion3"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion4"]))
            {
                vo.observacion4 = dr["observacion4"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion5"]))
            {
                vo.observacion5 = dr["observacion5"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion6"]))
            {
                vo.observacion6 = dr["observacion6"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion7"]))
            {
                vo.observacion7 = dr["observacion7"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion8"]))
            {
                vo.observacion8 = dr["observacion8"].ToString();
            }
            if (!Convert.IsDBNull(dr["observacion9"]))
            {
                vo.observacion9 = dr["observacion9"].ToString();
            }
            return vo;
        }

        /// <summary>
        /// Fetches the suffix rows for one position through ObtenerSufijos and maps each row with
        /// loadsufijo. Unlike the catalogue queries, an exception yields a new empty list. Callers
        /// never get null, but they cannot tell a failure from a position that has no suffixes.
        /// </summary>
        public List<Sufijo> SelectSufijos(string Posicion)
        {
            SqlDataReader dr = null;
            SqlCommand oCmd = null;

            try
            {
                List<Sufijo> lstSufijos = new List<Sufijo>();
                oCmd = getSqlCommandSP("ObtenerSufijos");
                oCmd.Parameters.AddWithValue("@Posicion", Posicion);
                dr = oCmd.ExecuteReader();

                while (dr.Read())
                {
                    Sufijo vo = loadsufijo(dr);
                    lstSufijos.Add(vo);
                }
                return lstSufijos;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
                return new List<Sufijo>();
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }
        }

        /// <summary>
        /// Maps the SUFIJO column to Codigo and DETALLE to Detalle. A DBNull column leaves that
        /// property unset, and a missing column throws, as in loadcatarticulos.
        /// </summary>
        public Sufijo loadsufijo(SqlDataReader dr)
        {
            Sufijo sufijo = new Sufijo();
            if (!Convert.IsDBNull(dr["SUFIJO"]))
            {
                sufijo.Codigo = dr["SUFIJO"].ToString();
            }
            if (!Convert.IsDBNull(dr["DETALLE"]))
            {
                sufijo.Detalle = dr["DETALLE"].ToString();
            }
            return sufijo;
        }

        /// <summary>
        /// Writes a chosen set of fields through ActualizarArticulo_CargaMasiva. Before sending, it
        /// overwrites the caller's usuario with the current Windows account name and fecha with the
        /// local time. The object passed in is therefore changed even if the procedure call fails
        /// afterwards.
        /// </summary>
        public int save(catarticulos catarticulos)
        {

            SqlCommand oCmd = null;
            try
            {

                catarticulos.usuario = System.Security.Principal.WindowsIdentity.GetCurrent().Name;
                catarticulos.fecha = System.DateTime.Now;

                oCmd = getSqlCommandSP("ActualizarArticulo_CargaMasiva");
                oCmd.Parameters.AddWithValue("@IdCatalogo", catarticulos.IdCatalogo);
                oCmd.Parameters.AddWithValue("@IdArticulo", catarticulos.IDARTICULO);
                oCmd.Parameters.AddWithValue("@Descripcion", catarticulos.descripcion);
                oCmd.Parameters.AddWithValue("@Descripcion_Maria", catarticulos.Descripcion_Maria);
                // NCM is cut to its first 15 characters, and EstadoMercaderia further down to its
                // first character. Example: a 20-character ncm is sent as characters 0 to 14,
                // while a 12-character ncm is sent whole. A null stays null, which gives a
                // parameter with a null Value that SqlClient leaves out of the call. The
                // procedure's own default for it then applies, or the call fails.
                oCmd.Parameters.AddWithValue("@NCM", (catarticulos.ncm == null ? null : catarticulos.ncm.Length > 15 ? catarticulos.ncm.Substring(0, 15) : catarticulos.ncm));
                oCmd.Parameters.AddWithValue("@IdPais", catarticulos.IdPais);
                oCmd.Parameters.AddWithValue("@KgUnitario", catarticulos.ArtKgUnitario);
                oCmd.Parameters.AddWithValue("@Usuario", catarticulos.usuario);
                oCmd.Parameters.AddWithValue("@fecha", catarticulos.fecha);
                // This sends EstadoMercaderia, which is a different property from the EstadoMerc
                // that insert, update and create send and that loadcatarticulos fills.
                oCmd.Parameters.AddWithValue("@EstadoMercaderia", (catarticulos.EstadoMercaderia == null ? null : catarticulos.EstadoMercaderia.Length > 1 ? catarticulos.EstadoMercaderia.Substring(0, 1) : catarticulos.EstadoMercaderia));
                oCmd.Parameters.AddWithValue("@sufijos", catarticulos.Sufijos);
                oCmd.Parameters.AddWithValue("@IdUnidad", catarticulos.IdUnidad);
                oCmd.Parameters.AddWithValue("@observacion1", catarticulos.observacion1);
                oCmd.Parameters.AddWithValue("@observacion2", catarticulos.observacion2);
                oCmd.Parameters.AddWithValue("@observacion3", catarticulos.observacion3);
                oCmd.Parameters.AddWithValue("@observacion4", catarticulos.observacion4);
                oCmd.Parameters.AddWithValue("@observacion5", catarticulos.observacion5);
                oCmd.Parameters.AddWithValue("@observacion6", catarticulos.observacion6);
                oCmd.Parameters.AddWithValue("@observacion7", catarticulos.observacion7);
                oCmd.Parameters.AddWithValue("@observacion8", catarticulos.observacion8);
                oCmd.Parameters.AddWithValue("@observacion9", catarticulos.observacion9);
                oCmd.Parameters.AddWithValue("@estado", catarticulos.estado);

                // Returns the count from ExecuteNonQuery. If the procedure turns row counting off,
                // this count is -1, the same value returned after an exception.
                return oCmd.ExecuteNonQuery();
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }

            return -1;
        }

        /// <summary>
        /// Loads every article of one catalogue through sp_catarticulosLoadByIdCatalogo. The result
        /// is all or nothing: a row that fails to map, or any other exception, gives null rather
        /// than a partial list. A catalogue with no rows gives an empty list.
        /// </summary>
        public List<catarticulos> selectByCatalogo(string idCatalogo)
        {
            SqlDataReader dr = null;
            SqlCommand oCmd = null;
            List<catarticulos> lstVO = new List<catarticulos>();

            try
            {
                oCmd = getSqlCommandSP("sp_catarticulosLoadByIdCatalogo");
                oCmd.Parameters.AddWithValue("@IdCatalogo", idCatalogo);
                dr = oCmd.ExecuteReader();

                while (dr.Read())
                {
                    catarticulos vo = null;
					// A mapping failure is reported, and the method leaves at once with null,
					// dropping the rows already added. The finally block still closes the
					// connection, command and reader.
					try {
						vo = loadcatarticulos(dr);
					}
					catch (Exception exc)
					{
                        setError(exc, _message);
                        return null;
					}
                    lstVO.Add(vo);
                }
                return lstVO;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }

            // Reached only after the outer catch, so a failed query also returns null.
            return null;
        }

        /// <summary>
        /// Follows the same all-or-nothing pattern as selectByCatalogo, but through the ParaExcel
        /// procedure and loadcatarticulosParaExcel. That mapper turns most DBNull columns into
        /// empty strings or fixed defaults, and it also reads the anexo columns.
        /// </summary>
        public List<catarticulos> selectByCatalogoParaExcel(string idCatalogo)
        {
            SqlDataReader dr = null;
            SqlCommand oCmd = null;
            List<catarticulos> lstVO = new List<catarticulos>();

            try
            {
                oCmd = getSqlCommandSP("sp_catarticulosLoadByIdCatalogoParaExcel");
                oCmd.Parameters.AddWithValue("@IdCatalogo", idCatalogo);
                dr = oCmd.ExecuteReader();

                while (dr.Read())
                {
                    catarticulos vo = null;
                    try
                    {
                        vo = loadcatarticulosParaExcel(dr);
                    }
                    catch (Exception exc)
                    {
                        setError(exc, _message);
                        return null;
                    }
                    lstVO.Add(vo);
                }
                return lstVO;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }

            return null;
        }

        /// <summary>
        /// Static, so it does not use DaoBase. It creates its own connection through AdoNetFactory
        /// from Configuracion.Connection and Configuracion.TipoConexion. It works through
        /// IDbConnection and IDbCommand, so one code path serves both supported database types.
        /// Rows go through the reduced catarticulosBusqueda mapping. On any failure the method
        /// returns null after showing message boxes.
        /// </summary>
        public static List<catarticulosBusqueda> selectPorCatalogo(string idcatalogo)
        {
            // Declared outside the using blocks so that the finally block can close it on every
            // path, including when an exception is thrown while rows are being read.
            IDataReader Reader = null;
            try
            {

                using (System.Data.IDbConnection oConnection = AdoNetFactory.CrearConexion(Configuracion.Connection, Configuracion.TipoConexion))
                {
                    using (System.Data.IDbCommand oCommand = oConnection.CreateCommand())
                    {
                        // The command is created first and the connection opened afterwards. The
                        // command is executed only further down, once its text and parameter are
                        // in place.
                        oConnection.Open();
                        List<catarticulosBusqueda> _list = new List<catarticulosBusqueda>();

                        // For SQL Server, the same procedure as selectByCatalogoParaExcel is
                        // called by name. For Jet, the query text is read from
                        // QueryAccess\catarticulosLoadByIdCatalogoParaExcel.txt under the
                        // application's startup folder, so that file must be present for this path
                        // to work.
                        if (Configuracion.TipoConexion == Tipos.SQLSERVER)
                        {
                            oCommand.CommandType = System.Data.CommandType.StoredProcedure;
                            oCommand.CommandText = "sp_catarticulosLoadByIdCatalogoParaExcel";
                        }
                        else if (Configuracion.TipoConexion == Tipos.JET)
                        {
                            oCommand.CommandType = System.Data.CommandType.Text;
                            try
                            {
                                using (System.IO.StreamReader sr = new System.IO.StreamReader(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "QueryAccess\\catarticulosLoadByIdCatalogoParaExcel.txt")))
                                {
                                    oCommand.CommandText = sr.ReadToEnd();
                                }
                            }
                            catch (Exception exc)
                            {
                                // A failure to read the file is only logged. Execution carries on
                                // and runs the command with whatever text it holds, and any error
                                // that causes reaches the outer catch.
                                Privenex.Util.Log.Logger.Error("Error al leer archivo catarticulosLoadByIdCatalogoParaExcel.txt", exc);
                            }
                        }
                        else
                        {
                            // Any other connection type throws here. The outer catch below catches
                            // it, so the caller sees message boxes and null rather than the
                            // exception.
                            throw new InvalidOperationException("Tipo de base de datos no soportado");
                        }

                        // CommandTimeout is measured in seconds, so a query that runs longer than
                        // 60 seconds ends in an exception, which the outer catch turns into null.
                        oCommand.CommandTimeout = 60;
                        // The parameter is created through the provider-neutral interface and
                        // named @IdCatalogo. How that name is matched against the query text
                        // depends on the provider behind the connection.
                        System.Data.IDbDataParameter prm = oCommand.CreateParameter();
                        prm.ParameterName = "@IdCatalogo";
                        prm.Value = idcatalogo;
                        oCommand.Parameters.Add(prm);
                        Reader = oCommand.ExecuteReader();
                        while (Reader.Read())
                        {
                            // The connection type is passed on, so the mapper reads the
                            // observacion columns only for SQL Server.
                            catarticulosBusqueda item = loadcatarticulosParaExcelReducida(Reader, Configuracion.TipoConexion);
                            _list.Add(item);
                        }
                        return _list;

                    }

                }              
            }
             catch (System.Exception exc)
             {
                // Two message boxes are shown in turn: first the message, under a caption that
                // names the method, then the stack trace. Null is returned after that, and the
                // finally block then closes the reader if one was opened.
                System.Windows.Forms.MessageBox.Show(exc.Message, "catarticulosdamycs List<catarticulos> selectPorCatalogo(string idcatalogo)");
                System.Windows.Forms.MessageBox.Show(exc.StackTrace);
                return null;
             }
            finally
            {
                if (Reader != null)
                {
                    // Close is called only when ExecuteReader got far enough to return a reader.
                    // An exception before that point leaves Reader null, and this step is skipped.
                    Reader.Close();
                }
            }
        }

        /// <summary>
        /// Fetches rows for one article number through
        /// sp_catarticulos_IdArticuloAnexo_LoadByIdArticulo. Each row goes through the full
        /// loadcatarticulos mapping, so the procedure must return all of its columns, and the
        /// results are added to a list of Icarticulos_vista_resultado. As in selectByCatalogo, a
        /// mapping failure or any other exception gives null rather than a partial list.
        /// </summary>
        public List<Icarticulos_vista_resultado> selectByArticulo_Icarticulos_vista_resultado2(string idArticulo)
        {
            SqlDataReader dr = null;
            SqlCommand oCmd = null;
            List<Icarticulos_vista_resultado> lstVO = new List<Icarticulos_vista_resultado>();

            try
            {
                oCmd = getSqlCommandSP("sp_catarticulos_IdArticuloAnexo_LoadByIdArticulo");
                oCmd.Parameters.AddWithValue("@idArticulo", idArticulo);
                dr = oCmd.ExecuteReader();

                while (dr.Read())
                {
                    catarticulos vo = null;
                    try
                    {
                        vo = loadcatarticulos(dr);
                    }
                    catch (Exception exc)
                    {
                        setError(exc, _message);
                        return null;
                    }
                    lstVO.Add(vo);
                }
                return lstVO;
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                closeDataReader(dr);
                checkOK();
            }

            return null;
        }



        /// <summary>
        /// Sends a narrower set of fields than update to sp_catarticulosUpdateEspecial: the two
        /// keys, ncm, IdUnidad, Preciounitario, IdPais, Sufijos, descripcion, otros, ArtKgUnitario,
        /// usuario, fecha, naladisa, Descripcion_Maria and observacion1 to observacion8. Unlike
        /// save, it sends usuario and fecha exactly as the caller set them. It returns the row
        /// count, or -1 after an exception.
        /// </summary>
        public int updateEspecial(catarticulos catarticulos)
        {
            SqlCommand oCmd = null;
            try
            {


                oCmd = getSqlCommandSP("sp_catarticulosUpdateEspecial");
                oCmd.Parameters.AddWithValue("@IdCatalogo", catarticulos.IdCatalogo);
                oCmd.Parameters.AddWithValue("@IDARTICULO", catarticulos.IDARTICULO);
                oCmd.Parameters.AddWithValue("@ncm", catarticulos.ncm);
                oCmd.Parameters.AddWithValue("@IdUnidad", catarticulos.IdUnidad);
                oCmd.Parameters.AddWithValue("@Preciounitario", catarticulos.Preciounitario);
                oCmd.Parameters.AddWithValue("@IdPais", catarticulos.IdPais);
                oCmd.Parameters.AddWithValue("@Sufijos", catarticulos.Sufijos);
                oCmd.Parameters.AddWithValue("@descripcion", catarticulos.descripcion);
                oCmd.Parameters.AddWithValue("@otros", catarticulos.otros);
                oCmd.Parameters.AddWithValue("@ArtKgUnitario", catarticulos.ArtKgUnitario);
                oCmd.Parameters.AddWithValue("@usuario", catarticulos.usuario);
                oCmd.Parameters.AddWithValue("@fecha", catarticulos.fecha);
                oCmd.Parameters.AddWithValue("@naladisa", catarticulos.naladisa);
                oCmd.Parameters.AddWithValue("@Descripcion_Maria", catarticulos.Descripcion_Maria);
                oCmd.Parameters.AddWithValue("@observacion1", catarticulos.observacion1);
                oCmd.Parameters.AddWithValue("@observacion2", catarticulos.observacion2);
                oCmd.Parameters.AddWithValue("@observacion3", catarticulos.observacion3);
                oCmd.Parameters.AddWithValue("@observacion4", catarticulos.observacion4);
                oCmd.Parameters.AddWithValue("@observacion5", catarticulos.observacion5);
                oCmd.Parameters.AddWithValue("@observacion6", catarticulos.observacion6);
                oCmd.Parameters.AddWithValue("@observacion7", catarticulos.observacion7);
                oCmd.Parameters.AddWithValue("@observacion8", catarticulos.observacion8);

                return oCmd.ExecuteNonQuery();
            }
            catch (System.Exception exc)
            {
                setError(exc, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(oCmd);
                checkOK();
            }

            return -1;

        }

        /// <summary>
        /// Carga una instancia de 'catarticulos' desde un 'SqlDataReader'.
        /// </summary>
        public catarticulos loadcatarticulosParaExcel(SqlDataReader dr)
        {
            // Maps the columns of the export query, including idarticulo_anexo and
            // descripcion_anexo, which loadcatarticulos does not read. Apart from the two keys,
            // which keep their default on DBNull, every property it sets gets a non-null value.
            // DBNull becomes an empty string for text fields, 0 for ArtKgUnitario, and a fixed
            // date for fecha.
            catarticulos vo = new catarticulos();

            if (!Convert.IsDBNull(dr["IdCatalogo"]))
            {
                vo.IdCatalogo = dr["IdCatalogo"].ToString();
            }
            if (!Convert.IsDBNull(dr["IDARTICULO"]))
            {
                vo.IDARTICULO = dr["IDARTICULO"].ToString();
            }

            if (!Convert.IsDBNull(dr["ncm"]))
            {
                vo.ncm = dr["ncm"].ToString();
            }
            else
            {
                vo.ncm = "";
            }
            if (!Convert.IsDBNull(dr["IdPais"]))
            {
                vo.IdPais = dr["IdPais"].ToString();
            }
            else
            {
                vo.IdPais = "";
            }
            if (!Convert.IsDBNull(dr["Sufijos"]))
            {
                vo.Sufijos = dr["Sufijos"].ToString();
            }
            else
            {
                vo.Sufijos = "";
            }
            if (!Convert.IsDBNull(dr["descripcion"]))
            {
                vo.descripcion = dr["descripcion"].ToString();
            }
            else
            {
                vo.descripcion = "";
            }
            if (!Convert.IsDBNull(dr["otros"]))
            {
                vo.otros = dr["otros"].ToString();
            }
            else
            {
                vo.otros = "";
            }
            if (!Convert.IsDBNull(dr["ArtKgUnitario"]))
            {
                vo.ArtKgUnitario = Convert.ToDouble(dr["ArtKgUnitario"]);
            }
            else
            {
                vo.ArtKgUnitario = 0;
            }
            if (!Convert.IsDBNull(dr["usuario"]))
            {
                vo.usuario = dr["usuario"].ToString();
            }
            else
            {
                vo.usuario = "";
            }
            if (!Convert.IsDBNull(dr["fecha"]))
            {
                vo.fecha = Convert.ToDateTime(dr["fecha"]);
            }
            else
            {
                // A row without fecha yields DateTime.MinValue.AddDays(1), not DateTime.MinValue,
                // so a check against MinValue alone will not spot a missing date.
                vo.fecha = DateTime.MinValue.AddDays(1);
            }
            if (!Convert.IsDBNull(dr["naladisa"]))
            {
                vo.naladisa = dr["naladisa"].ToString();
            }
            else
            {
                vo.naladisa = "";
            }
            if (!Convert.IsDBNull(dr["Descripcion_Maria"]))
            {
                vo.Descripcion_Maria = dr["Descripcion_Maria"].ToString();
            }
            else
            {
                vo.Descripcion_Maria = "";
            }
            if (!Convert.IsDBNull(dr["observacion1"]))
            {
                vo.observacion1 = dr["observacion1"].ToString();
            }
            else
            {
                vo.observacion1 = "";
            }
            if (!Convert.IsDBNull(dr["observacion2"]))
            {
                vo.observacion2 = dr["observacion2"].ToString();
            }
            else
            {
                vo.observacion2 = "";
            }
            if (!Convert.IsDBNull(dr["observacion3"]))
            {
                vo.observacion3 = dr["observacion3"].ToString();
            }
            else
            {
                vo.observacion3 = "";
            }
            if (!Convert.IsDBNull(dr["observacion4"]))
            {
                vo.observacion4 = dr["observacion4"].ToString();
            }
            else
            {
                vo.observacion4 = "";
            }
            if (!Convert.IsDBNull(dr["observacion5"]))
            {
                vo.observacion5 = dr["observacion5"].ToString();
            }
            else
            {
                vo.observacion5 = "";
            }
            if (!Convert.IsDBNull(dr["observacion6"]))
            {
                vo.observacion6 = dr["observacion6"].ToString();
            }
            else
            {
                vo.observacion6 = "";
            }
            if (!Convert.IsDBNull(dr["observacion7"]))
            {
                vo.observacion7 = dr["observacion7"].ToString();
            }
            else
            {
                vo.observacion7 = "";
            }
            if (!Convert.IsDBNull(dr["observacion8"]))
            {
                vo.observacion8 = dr["observacion8"].ToString();
            }
            else
            {
                vo.observacion8 = "";
            }
            if (!Convert.IsDBNull(dr["observacion9"]))
            {
                vo.observacion9 = dr["observacion9"].ToString();
            }
            else
            {
                vo.observacion9 = "";
            }
            if (!Convert.IsDBNull(dr["idarticulo_anexo"]))
            {
                vo.Idarticulo_anexo = dr["idarticulo_anexo"].ToString();
            }
            else
            {
                vo.Idarticulo_anexo = "";
            }
            if (!Convert.IsDBNull(dr["descripcion_anexo"]))
            {
                vo.Descripcion_anexo = dr["descripcion_anexo"].ToString();
            }
            else
            {
                vo.Descripcion_anexo = "";
            }
            return vo;
        }

        /// <summary>
        /// A static, reduced mapping that selectPorCatalogo uses with any IDataReader. ncm and
        /// fecha get the same fallbacks as in loadcatarticulosParaExcel. IDARTICULO, Sufijos,
        /// descripcion and Descripcion_Maria keep their defaults on DBNull, and a column missing
        /// from the result set throws.
        /// </summary>
        public static catarticulosBusqueda loadcatarticulosParaExcelReducida(IDataReader dr, Tipos tipoConexion)
        {
            catarticulosBusqueda vo = new catarticulosBusqueda();
          
            if (!Convert.IsDBNull(dr["IDARTICULO"]))
            {
                vo.IDARTICULO = dr["IDARTICULO"].ToString();
            }

            if (!Convert.IsDBNull(dr["ncm"]))
            {
                vo.ncm = dr["ncm"].ToString();
            }
            else
            {
                vo.ncm = "";
            }
            if (!Convert.IsDBNull(dr["fecha"]))
            {
                vo.fecha = Convert.ToDateTime(dr["fecha"]);
            }
            else
            {
                vo.fecha = DateTime.MinValue.AddDays(1);
            }
            if (!Convert.IsDBNull(dr["Sufijos"]))
            {
                vo.Sufijos = dr["Sufijos"].ToString();
            }
            if (!Convert.IsDBNull(dr["descripcion"]))
            {
                vo.descripcion = dr["descripcion"].ToString();
            }
            if (!Convert.IsDBNull(dr["Descripcion_Maria"]))
            {
                vo.Descripcion_Maria = dr["Descripcion_Maria"].ToString();
            }
            // The observacion columns are read only for SQL Server, so with Jet these properties
            // keep their defaults and the Jet query need not return them. Within this block,
            // observacion1 and observacion2 fall back to an empty string, while observacion3 is
            // left unset on DBNull.
            if (tipoConexion == Tipos.SQLSERVER)
            {
                if (!Convert.IsDBNull(dr["observacion1"]))
                {
                    vo.observacion1 = dr["observacion1"].ToString();
                }
                else
                {
                    vo.observacion1 = "";
                }
                if (!Convert.IsDBNull(dr["observacion2"]))
                {
                    vo.observacion2 = dr["observacion2"].ToString();
                }
                else
                {
                    vo.observacion2 = "";
                }
                if (!Convert.IsDBNull(dr["observacion3"]))
                {
                    vo.observacion3 = dr["observacion3"].ToString();
                }
            }
            return vo;
        }


    }
}
