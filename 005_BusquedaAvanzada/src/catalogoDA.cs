/*
 * Reads and writes catalogo rows through stored procedures, building on the DaoBase helpers. Each
 * method gets a command for a procedure name from getSqlCommandSP, adds its parameters and
 * executes it, then in finally calls closeConnection, closeCmd, closeDataReader where a reader was
 * opened, and checkOK, so this cleanup runs on success and failure alike. Exceptions are never
 * rethrown: they go to setError with _message and turn into a sentinel result, which is -1 for
 * counts, null for single objects, false for existence checks and whatever rows were already read
 * for lists. Every query maps its rows through loadcatalogo, so the column names it reads must
 * match all the procedures' result sets.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Privenex.Persistence.Connection;
using Privenex.Util.Crud;
using Privenex.Util.Log;

namespace Privenex.CargaMasiva.Net.DAL.DA
{
    public class catalogoDA : DaoBase
    {
        #region Metodos de Inserción y Actualizacion

        /// <summary>
        /// The result is the procedure's RETURN code, not a row count. A positive code is logged
        /// and turned into -1, so a return of 2 gives -1, while 0 or any negative code is passed
        /// through unchanged. A null catalogo throws inside the try and also yields -1.
        /// </summary>
        public int insert(catalogo catalogo)
        {
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandSP("sp_catalogoInsert");

                cmd.Parameters.AddWithValue("@idcatalogo", catalogo.idcatalogo);
                cmd.Parameters.AddWithValue("@descripcion", catalogo.descripcion);
                cmd.Parameters.AddWithValue("@sufijoAA", catalogo.sufijoAA);

                // A ReturnValue parameter receives the value of the procedure's RETURN statement
                // once ExecuteNonQuery completes.
                SqlParameter returnPar = cmd.Parameters.Add("@Return", SqlDbType.Int);
                returnPar.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();

                if (Convert.ToInt32(returnPar.Value) > 0)
                {
                    Logger.Error("Error");
                    return -1;
                }
                else
                {
                    return Convert.ToInt32(returnPar.Value);
                }
            }
            catch (Exception e)
            {
                // A caught exception gives the same -1 as a positive return code, so callers
                // cannot tell the two apart.
                setError(e, _message);
                return -1;
            }
            finally
            {
                // Runs after the return value has been chosen, including when a return inside the
                // try or catch is already pending.
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        /// <summary>
        /// Returns the count ExecuteNonQuery reports for sp_catalogoUpdate, or -1 after an
        /// exception; no return code is read here.
        /// </summary>
        public int update(catalogo catalogo)
        {
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandSP("sp_catalogoUpdate");
                cmd.Parameters.AddWithValue("@idcatalogo", catalogo.idcatalogo);
                cmd.Parameters.AddWithValue("@descripcion", catalogo.descripcion);
                cmd.Parameters.AddWithValue("@sufijoAA", catalogo.sufijoAA);
                return cmd.ExecuteNonQuery();
            }
            catch (Exception e)
            {
                setError(e, _message);
                return -1;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        #endregion


        #region Metodos de busqueda

        public List<catalogo> selectBy(ICRUD form)
        {
            if (form == null) return selectAll();
            if (form.getID() == -1 && form.getID2() == -1) return selectAll();
            return selectAll();
        }

        public static List<catalogo> selectBy(int id1, int id2)
        {
            return null;
        }

        /// <summary>
        /// Returns an object built from the arguments, not read back from the database; a
        /// positive procedure return code yields null.
        /// </summary>
        public catalogo create(string idcatalogo, string descripcion, string sufijoaa)
        {
            SqlCommand cmd = null;
            try
            {
                // Uses the same procedure and parameters as insert, but with loose values instead
                // of a catalogo object.
                cmd = getSqlCommandSP("sp_catalogoInsert");

                cmd.Parameters.AddWithValue("@idcatalogo", idcatalogo);
                cmd.Parameters.AddWithValue("@descripcion", descripcion);
                cmd.Parameters.AddWithValue("@sufijoAA", sufijoaa);

                SqlParameter returnPar = cmd.Parameters.Add("@Return", SqlDbType.Int);
                returnPar.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();

                if (Convert.ToInt32(returnPar.Value) > 0)
                {
                    Logger.Error("Error");
                    return null;
                }

                catalogo item = new catalogo();
                item.idcatalogo = idcatalogo;
                item.descripcion = descripcion;
                item.sufijoAA = sufijoaa;
                return item;
            }
            catch (Exception e)
            {
                setError(e, _message);
                // Null signals that the insert failed.
                return null;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        /// <summary>
        /// A null argument leaves its parameter without a value, and SqlClient then omits that
        /// parameter, so the call works only if the procedure declares a default for it. How the
        /// three values filter rows is decided by the procedure.
        /// </summary>
        public List<catalogo> selectBy(string idcatalogo, string descripcion, string sufijoaa)
        {
            SqlDataReader dr = null;
            SqlCommand cmd = null;
            List<catalogo> catalogoList = new List<catalogo>();
            try
            {
                cmd = getSqlCommandSP("sp_catalogoLoadDynamically");
                cmd.Parameters.AddWithValue("@idcatalogo", idcatalogo);
                cmd.Parameters.AddWithValue("@descripcion", descripcion);
                cmd.Parameters.AddWithValue("@sufijoAA", sufijoaa);
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    catalogo catalogo = loadcatalogo(dr);
                    catalogoList.Add(catalogo);
                }
                return catalogoList;
            }
            catch (Exception e)
            {
                setError(e, _message);
                // The list is created before the try, so after a failure part-way through reading,
                // the rows loaded so far are returned. If the third row fails to convert, for
                // example, the caller receives a list of two.
                return catalogoList;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();
            }
        }

        /// <summary>
        /// Loads every row from sp_catalogoLoadAll, with the same partial-list behaviour on failure
        /// as the filtered selectBy.
        /// </summary>
        public List<catalogo> selectAll()
        {
            SqlDataReader dr = null;
            SqlCommand cmd = null;
            List<catalogo> catalogoList = new List<catalogo>();
            try
            {
                cmd = getSqlCommandSP("sp_catalogoLoadAll");
                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    catalogo catalogo = loadcatalogo(dr);
                    catalogoList.Add(catalogo);
                }
                return catalogoList;
            }
            catch (Exception e)
            {
                setError(e, _message);
                return catalogoList;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();
            }
        }

        /// <summary>
        /// Returns the count ExecuteNonQuery reports for the delete, or -1 after an exception.
        /// </summary>
        public int deleteById(string idCatalogo)
        {
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandSP("sp_catalogoDelete");
                cmd.Parameters.AddWithValue("@idcatalogo", idCatalogo);
                return cmd.ExecuteNonQuery();
            }
            catch (Exception e)
            {
                setError(e, _message);
                return -1;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        /// <summary>
        /// The key of the catalogo argument is passed to the procedure.
        /// </summary>
        public int delete(catalogo catalogo)
        {
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandSP("sp_catalogoDelete");
                cmd.Parameters.AddWithValue("@idcatalogo", catalogo.idcatalogo);
                // A null catalogo throws when its key is read, and the catch turns that into -1.
                return cmd.ExecuteNonQuery();
            }
            catch (Exception e)
            {
                setError(e, _message);
                return -1;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        public catalogo selectById()
        {
            SqlDataReader dr = null;
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandSP("sp_catalogoLoadByPrimaryKey");
                dr = cmd.ExecuteReader();
                if (dr.Read())
                {
                    catalogo catalogo = loadcatalogo(dr);
                    return catalogo;
                }
                return null;
            }
            catch (Exception e)
            {
                setError(e, _message);
                return null;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();
            }
        }

        /// <summary>
        /// Only the first row is read; null means either that no row matched or that an exception
        /// was caught.
        /// </summary>
        public catalogo selectById(string idCatalogo)
        {
            SqlDataReader dr = null;
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandSP("sp_catalogoLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@idcatalogo", idCatalogo);
                dr = cmd.ExecuteReader();
                if (dr.Read())
                {
                    catalogo catalogo = loadcatalogo(dr);
                    return catalogo;
                }
                return null;
            }
            catch (Exception e)
            {
                setError(e, _message);
                return null;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();
            }
        }

        /// <summary>
        /// True as soon as one row comes back. A caught exception also gives false, so a failed
        /// query looks the same as a missing key.
        /// </summary>
        public bool existById(string idCatalogo)
        {
            SqlDataReader dr = null;
            SqlCommand cmd = null;
            try
            {
                cmd = getSqlCommandSP("sp_catalogoLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@idcatalogo", idCatalogo);
                dr = cmd.ExecuteReader();
                if (dr.Read()) return true;
                else return false;
            }
            catch (Exception e)
            {
                setError(e, _message);
                return false;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();
            }
        }
        #endregion

        #region Load Factory
        /// <summary>
        /// Shared by every query above. A DBNull column is skipped and keeps the value the catalogo
        /// constructor gives it; the other columns are stored through ToString. A column missing
        /// from the reader throws, and the calling method's catch handles it.
        /// </summary>
        public catalogo loadcatalogo(SqlDataReader dr)
        {
            catalogo catalogo = new catalogo();
            if (!(Convert.IsDBNull(dr["idcatalogo"]))) catalogo.idcatalogo = dr["idcatalogo"].ToString();
            if (!(Convert.IsDBNull(dr["descripcion"]))) catalogo.descripcion = dr["descripcion"].ToString();
            if (!(Convert.IsDBNull(dr["sufijoAA"]))) catalogo.sufijoAA = dr["sufijoAA"].ToString();
            return catalogo;
        }
        #endregion

    }//end class
}
