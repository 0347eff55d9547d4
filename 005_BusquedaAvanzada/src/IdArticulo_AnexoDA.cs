/*
 * Provides create, read, update and delete operations for rows keyed by three strings: IdCatalogo,
 * IdArticulo and IdArticulo_Anexo. Each operation calls a stored procedure through a command built
 * by the DaoBase helper getSqlCommandSP. Every database method follows the same shape: it adds
 * parameters, executes, and maps rows through loadIdArticulo_Anexo. A finally block then calls
 * closeConnection, closeCmd, closeDataReader where a reader exists, and checkOK, so these run on
 * success and failure alike. Exceptions do not escape the database methods; they go to setError
 * with _message, and the method returns -1, null, false or the list built so far. save_list
 * combines existById and insert to add only rows not yet present.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Privenex.Persistence.Connection;
using System.Collections.Generic;
using Privenex.Util.Log;
using Privenex.Util.Crud;

namespace Privenex.CargaMasiva.Net.DAL.DA
{
    public class IdArticulo_AnexoDA : DaoBase
    {
        //------------------------------------*
        //INSERT                              *
        //------------------------------------*
        public int insert(IdArticulo_Anexos idarticulo_anexo)
        {
            // Adds one row through sp_IdArticulo_AnexoInsert and reads the procedure's RETURN
            // value. A positive return code is logged and mapped to -1; zero or a negative code is
            // passed through unchanged, so 0 reaches the caller as is. An exception also ends in
            // -1, through the return after the finally block.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoInsert");
                cmd.Parameters.AddWithValue("@IdCatalogo", idarticulo_anexo.IdCatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo_anexo.IdArticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo.IdArticulo_Anexo);

                // A ReturnValue parameter receives the integer from the procedure's RETURN
                // statement; its Value is filled only once ExecuteNonQuery has completed, which is
                // why it is read afterwards.
                SqlParameter returnValue = cmd.Parameters.Add("@Return", SqlDbType.Int);
                returnValue.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();

                // Example: RETURN 0 gives the caller 0, while RETURN 3 logs "Error" and gives -1.
                if (Convert.ToInt32(returnValue.Value) > 0)
                {
                    Logger.Error("Error");
                    return -1;
                }
                else
                {
                    return Convert.ToInt32(returnValue.Value);
                }
            }
            catch (Exception e)
            {
                // There is no return here; control goes through the finally block and reaches the
                // trailing return -1.
                setError(e, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }

            return -1;
        }

        //------------------------------------*
        //UPDATE                              *
        //------------------------------------*
        public int update(IdArticulo_Anexos idarticulo_anexo)
        {
            // Updates through sp_IdArticulo_AnexoUpdate and returns ExecuteNonQuery's affected-row
            // count, or -1 after an exception. ADO.NET also reports -1 when the procedure gives no
            // row count, so -1 alone does not prove a failure.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoUpdate");
                cmd.Parameters.AddWithValue("@IdCatalogo", idarticulo_anexo.IdCatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo_anexo.IdArticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo.IdArticulo_Anexo);
                return cmd.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                setError(ex, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }

            return -1;
        }

        //----------------------------------------------------*
        // SelectBy
        //----------------------------------------------------*
        public List<IdArticulo_Anexos> selectBy(Privenex.Util.Crud.ICRUD form)
        {
            if (form == null)
            {
                return this.selectAll();
            }
            

            if (form.getID() == -1 && form.getID2() == -1)
            {
                return this.selectAll();
            }
			
			

			return this.selectAll();
        }


        //------------------------------------*
        //SELECT BY                           *
        //------------------------------------*
        public static List<IdArticulo_Anexos> selectBy(int id1, int id2)
        {
            return null;
        }

        //------------------------------------*
        //CREATE OBJETO                       *
        //------------------------------------*
        public IdArticulo_Anexos create(string idcatalogo, string idarticulo, string idarticulo_anexo)
        {
            // Inserts through the same procedure as insert but returns an entity instead of a
            // code. The entity is built from the arguments as passed, not read back from the
            // table. A positive return code or an exception gives null.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoInsert");
                cmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo);

                SqlParameter returnValue = cmd.Parameters.Add("@Return", SqlDbType.Int);
                returnValue.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();

                if (Convert.ToInt32(returnValue.Value) > 0)
                {
                    Logger.Error("Error");
                    return null;
                }

                IdArticulo_Anexos articulo_anexo = new IdArticulo_Anexos();
                articulo_anexo.IdCatalogo = idcatalogo;
                articulo_anexo.IdArticulo = idarticulo;
                articulo_anexo.IdArticulo_Anexo = idarticulo_anexo;
                return articulo_anexo;
            }
            catch (Exception ex)
            {
                setError(ex, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
            return null;
        }


        //------------------------------------*
        //SELECT BY                           *
        //------------------------------------*
        public List<IdArticulo_Anexos> selectBy(string idcatalogo, string idarticulo, string idarticulo_anexo)
        {
            // Runs sp_IdArticulo_AnexoLoadDynamically with all three keys and maps every returned
            // row. The list is created before the try, so the catch returns whatever was read
            // before an error; callers get a possibly partial list, never null.
            SqlDataReader reader = null;
            SqlCommand cmd = null;
            List<IdArticulo_Anexos> list = new List<IdArticulo_Anexos>();

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoLoadDynamically");
                // The arguments are passed as given; unlike existBy and the two-argument selectBy,
                // null strings are not converted to DBNull.Value here.
                cmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo);
                reader = cmd.ExecuteReader();

                while (reader.Read())
                {
                    IdArticulo_Anexos articulo_anexo = loadIdArticulo_Anexo(reader);
                    list.Add(articulo_anexo);
                }
                return list;
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return list;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(reader);
                checkOK();
            }
        }

        //------------------------------------*
        //SELECT ALL                          *
        //------------------------------------*
        public List<IdArticulo_Anexos> selectAll()
        {
            // Loads every row through sp_IdArticulo_AnexoLoadAll, with no parameters. An error
            // returns the rows read so far, which is an empty list if the failure comes before the
            // first row.
            SqlDataReader reader = null;
            SqlCommand cmd = null;
            List<IdArticulo_Anexos> list = new List<IdArticulo_Anexos>();

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoLoadAll");
                reader = cmd.ExecuteReader();

                while (reader.Read())
                {
                    IdArticulo_Anexos idarticulo_anexo = loadIdArticulo_Anexo(reader);
                    list.Add(idarticulo_anexo);
                }
                return list;
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return list;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(reader);
                checkOK();
            }
        }


        //------------------------------------*
        //DELETE BY PK                        *
        //------------------------------------*
        public int deleteById(string idcatalogo, string idarticulo, string idarticulo_anexo)
        {
            // Deletes by the three key values through sp_IdArticulo_AnexoDelete and returns the
            // affected-row count, or -1 after the exception has gone to setError.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoDelete");
                cmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo);
                return cmd.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return -1;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        //------------------------------------*
        //DELETE                              *
        //------------------------------------*
        public int delete(IdArticulo_Anexos idarticulo_anexo)
        {
            // Same procedure and result as deleteById, with the keys taken from the entity. A null
            // entity throws inside the try and yields -1.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoDelete");
                cmd.Parameters.AddWithValue("@IdCatalogo", idarticulo_anexo.IdCatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo_anexo.IdArticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo.IdArticulo_Anexo);
                return cmd.ExecuteNonQuery();
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return -1;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        //------------------------------------*
        //SELECT BY PK                        *
        //------------------------------------*
        public IdArticulo_Anexos selectById(string idcatalogo, string idarticulo, string idarticulo_anexo)
        {
            // Looks the row up through sp_IdArticulo_AnexoLoadByPrimaryKey and maps only the first
            // row returned. Null is returned both when nothing matches and after an exception, so
            // the caller cannot tell the two apart.
            SqlDataReader reader = null;
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo);
                reader = cmd.ExecuteReader();
                if (reader.Read())
                {
                    IdArticulo_Anexos articulo_anexo = loadIdArticulo_Anexo(reader);
                    return articulo_anexo;
                }

                return null;
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return null;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(reader);
                checkOK();
            }
        }

        //------------------------------------*
        //EXIST BY PK                         *
        //------------------------------------*
        public bool existById(string idcatalogo, string idarticulo, string idarticulo_anexo)
        {
            // Uses the same procedure as selectById but only checks whether a first row exists,
            // without mapping it. An exception is reported as false, the same as a missing row.
            SqlDataReader reader = null;
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                cmd.Parameters.AddWithValue("@IdArticulo", idarticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo);
                reader = cmd.ExecuteReader();
                if (reader.Read())
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return false;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(reader);
                checkOK();
            }
        }

        //------------------------------------*
        //LOAD BY DataReader                  *
        //------------------------------------*
        public IdArticulo_Anexos loadIdArticulo_Anexo(SqlDataReader dr)
        {
            // Expects the reader to be on a current row with IdCatalogo, IdArticulo and
            // IdArticulo_Anexo columns; a missing column makes the indexer throw into the calling
            // method's catch. A DBNull value leaves its property at the default.
            IdArticulo_Anexos idarticulo_anexo = new IdArticulo_Anexos();

            if (!Convert.IsDBNull(dr["IdCatalogo"]))
            {
                idarticulo_anexo.IdCatalogo = dr["IdCatalogo"].ToString();
            }

            if (!Convert.IsDBNull(dr["IdArticulo"]))
            {
                idarticulo_anexo.IdArticulo = dr["IdArticulo"].ToString();
            }

            if (!Convert.IsDBNull(dr["IdArticulo_Anexo"]))
            {
                idarticulo_anexo.IdArticulo_Anexo = dr["IdArticulo_Anexo"].ToString();
            }

            return idarticulo_anexo;
        }

        /// <summary>
        /// Inserts each entity not already stored, at the cost of two database round trips per
        /// item: an existence check, then the insert. Items with a null IdCatalogo or IdArticulo
        /// are skipped, while a null IdArticulo_Anexo is passed on as is. A null list makes the
        /// foreach throw, and nothing here catches it.
        /// </summary>
        public void save_list(List<IdArticulo_Anexos> p_idarticulo_anexo)
        {
            foreach (IdArticulo_Anexos _idarticulo_anexo in p_idarticulo_anexo)
            {
                if (_idarticulo_anexo.IdCatalogo != null &&  _idarticulo_anexo.IdArticulo != null)
                {
                    if (!this.existById(_idarticulo_anexo.IdCatalogo, _idarticulo_anexo.IdArticulo, _idarticulo_anexo.IdArticulo_Anexo)) this.insert(_idarticulo_anexo);
                }
            }
        }

        /// <summary>
        /// Works like existById but goes through sp_IdArticulo_AnexoLoadDynamically. Each null
        /// argument is converted to DBNull.Value, so the procedure receives SQL NULL for that key
        /// instead of a parameter with no value. Returns true when at least one row comes back; an
        /// exception gives false.
        /// </summary>
        public bool existBy(string idcatalogo, string idarticulo, string idarticulo_anexo)
        {
            SqlCommand cmd = null;
            SqlDataReader reader = null;

            try
            {
                List<IdArticulo_Anexos> list = new List<IdArticulo_Anexos>();
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoLoadDynamically");
                if (idcatalogo == null)
                {
                    cmd.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
                }
                else
                {
                    cmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                }
                if (idarticulo == null)
                {
                    cmd.Parameters.AddWithValue("@IdArticulo", DBNull.Value);
                }
                else
                {
                    cmd.Parameters.AddWithValue("@IdArticulo", idarticulo);
                }
                if (idarticulo_anexo == null)
                {
                    cmd.Parameters.AddWithValue("@IdArticulo_Anexo", DBNull.Value);
                }
                else
                {
                    cmd.Parameters.AddWithValue("@IdArticulo_Anexo", idarticulo_anexo);
                }
                reader = cmd.ExecuteReader();

                if (reader.Read())
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return false;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(reader);
                checkOK();
            }
        }

        /// <summary>
        /// Same lookup as existBy, except that IdArticulo_Anexo is always sent as DBNull.Value and
        /// every matched row is mapped. On error it returns the rows read so far.
        /// </summary>
        public List<IdArticulo_Anexos> selectBy(string idcatalogo, string idarticulo)
        {
            SqlCommand cmd = null;
            SqlDataReader reader = null;
            List<IdArticulo_Anexos> list = new List<IdArticulo_Anexos>();

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoLoadDynamically");
                if (idcatalogo == null)
                {
                    cmd.Parameters.AddWithValue("@IdCatalogo", DBNull.Value);
                }
                else
                {
                    cmd.Parameters.AddWithValue("@IdCatalogo", idcatalogo);
                }
                if (idarticulo == null)
                {
                    cmd.Parameters.AddWithValue("@IdArticulo", DBNull.Value);
                }
                else
                {
                    cmd.Parameters.AddWithValue("@IdArticulo", idarticulo);
                }
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", DBNull.Value);
                reader = cmd.ExecuteReader();

                while (reader.Read())
                {
                    IdArticulo_Anexos idarticulo_anexo = loadIdArticulo_Anexo(reader);
                    list.Add(idarticulo_anexo);
                }
                return list;
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                return list;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(reader);
                checkOK();
            }
        }
        /// <summary>
        /// Uses the same procedure and key pattern as the two-argument selectBy, but passes both
        /// arguments without null conversion. Any failure returns null, not a partial list.
        /// </summary>
        public List<IdArticulo_Anexos> selectByIdCatalogoIdArticulo(string idCatalogo, string idArticulo)
        {
            SqlDataReader reader = null;
            SqlCommand cmd = null;
            List<IdArticulo_Anexos> list = new List<IdArticulo_Anexos>(); 

            try
            {
                cmd = getSqlCommandSP("sp_IdArticulo_AnexoLoadDynamically");
                cmd.Parameters.AddWithValue("@IdCatalogo", idCatalogo);
                cmd.Parameters.AddWithValue("@idArticulo", idArticulo);
                cmd.Parameters.AddWithValue("@IdArticulo_Anexo", System.DBNull.Value);
                reader = cmd.ExecuteReader();

                while (reader.Read())
                {
                    // A mapping error on any row discards the rows already collected; the outer
                    // finally still runs before null is returned.
                    IdArticulo_Anexos articulo_anexo = null;
                    try
                    {
                        articulo_anexo = loadIdArticulo_Anexo(reader);
                        list.Add(articulo_anexo);
                    }
                    catch (Exception ex)
                    {
                        setError(ex, _message);
                        return null;
                    }
                }
                return list;
            }
            catch (Exception ex)
            {
                // Falls through the finally block to the trailing return null.
                setError(ex, _message);
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(reader);
                checkOK();
            }

            return null;
        }
    }
}
