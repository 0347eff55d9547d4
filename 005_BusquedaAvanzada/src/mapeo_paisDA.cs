/*
 * Stores mappings between an idPais and an external country value, Pais_Externo, through stored
 * procedures named sp_mapeo_pais*, using commands built by DaoBase.getSqlCommandSP. Both columns
 * are passed together as the key to the load-by-key and delete procedures. Every method catches
 * its own exceptions, hands them to setError with _message, and returns -1, null, false or the
 * partial list. A finally block runs closeConnection, closeCmd, closeDataReader where a reader
 * exists, and checkOK. loadmapeo_pais is the shared row mapper for all reads.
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
    public class mapeo_paisDA : DaoBase
    {
        //------------------------------------*
        //INSERT                              *
        //------------------------------------*
        public int insert(mapeo_pais mapeo_pais)
        {
            // Calls sp_mapeo_paisInsert and maps the procedure's RETURN code: a positive code is
            // logged as "Error" and becomes -1, while zero or a negative code is returned
            // unchanged. For example, RETURN 0 yields 0 and RETURN 1 yields -1.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisInsert");
                cmd.Parameters.AddWithValue("@idPais", mapeo_pais.idPais);
                cmd.Parameters.AddWithValue("@Pais_Externo", mapeo_pais.Pais_Externo);

                // Read only after ExecuteNonQuery, because the return value is filled in when the
                // procedure finishes.
                SqlParameter returnValue = cmd.Parameters.Add("@Return", SqlDbType.Int);
                returnValue.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();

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
                // With no return in the catch, control passes through finally to the trailing
                // return -1.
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
        public int update(mapeo_pais mapeo_pais)
        {
            // Sends both columns to sp_mapeo_paisUpdate and returns ExecuteNonQuery's row count,
            // or -1 after an exception. ADO.NET also reports -1 when the procedure gives no count,
            // so -1 alone does not prove an error.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisUpdate");
                cmd.Parameters.AddWithValue("@idPais", mapeo_pais.idPais);
                cmd.Parameters.AddWithValue("@Pais_Externo", mapeo_pais.Pais_Externo);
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
        public List<mapeo_pais> selectBy(Privenex.Util.Crud.ICRUD form)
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
        //CREATE OBJETO                       *
        //------------------------------------*
        public mapeo_pais create(string idpais,string pais_externo)
        {
            // Uses the same insert procedure as insert, but on success returns a new mapeo_pais
            // built from the arguments, not read back from the table. A positive return code or an
            // exception gives null instead.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisInsert");
                cmd.Parameters.AddWithValue("@idPais",idpais);
                cmd.Parameters.AddWithValue("@Pais_Externo",pais_externo);

                SqlParameter returnValue = cmd.Parameters.Add("@Return", SqlDbType.Int);
                returnValue.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();

                if (Convert.ToInt32(returnValue.Value) > 0)
                {
                    Logger.Error("Error");
                    return null;
                }

                mapeo_pais mapeo_pais = new mapeo_pais();
                mapeo_pais.idPais = idpais;
                mapeo_pais.Pais_Externo = pais_externo;
                return mapeo_pais;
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
        public List<mapeo_pais> selectBy(string idpais, string pais_externo)
        {
            // Filters through sp_mapeo_paisLoadDynamically with both values passed unchanged, null
            // included, and maps every row. The list exists before the try, so an error returns
            // the rows read so far, never null.
            SqlDataReader reader = null;
            SqlCommand cmd = null;
            List<mapeo_pais> list = new List<mapeo_pais>();

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisLoadDynamically");
                cmd.Parameters.AddWithValue("@idPais", idpais);
                cmd.Parameters.AddWithValue("@Pais_Externo", pais_externo);
                reader = cmd.ExecuteReader();

                while (reader.Read())
                {
                    mapeo_pais mapeo_pais = loadmapeo_pais(reader);
                    list.Add(mapeo_pais);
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
        public List<mapeo_pais> selectAll()
        {
            // Reads all mappings from sp_mapeo_paisLoadAll. A failure part way through returns the
            // partial list, and a failure before the first row returns an empty one.
            SqlDataReader reader = null;
            SqlCommand cmd = null;
            List<mapeo_pais> list = new List<mapeo_pais>();

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisLoadAll");
                reader = cmd.ExecuteReader();

                while (reader.Read())
                {
                    mapeo_pais mapeo_pais = loadmapeo_pais(reader);
                    list.Add(mapeo_pais);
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
        public int deleteById(string idpais, string pais_externo)
        {
            // Deletes by both key values through sp_mapeo_paisDelete and returns the affected-row
            // count, or -1 after an exception.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisDelete");
                cmd.Parameters.AddWithValue("@idPais", idpais);
                cmd.Parameters.AddWithValue("@Pais_Externo", pais_externo);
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
        public int delete(mapeo_pais mapeo_pais)
        {
            // Same as deleteById, with the values read from the entity; a null entity throws
            // inside the try and ends as -1.
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisDelete");
                cmd.Parameters.AddWithValue("@idPais", mapeo_pais.idPais);
                cmd.Parameters.AddWithValue("@Pais_Externo", mapeo_pais.Pais_Externo);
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
        public mapeo_pais selectById(string idpais, string pais_externo)
        {
            // Maps only the first row from sp_mapeo_paisLoadByPrimaryKey. No match and an
            // exception both return null, so callers cannot tell them apart.
            SqlDataReader reader = null;
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@idPais", idpais);
                cmd.Parameters.AddWithValue("@Pais_Externo", pais_externo);
                reader = cmd.ExecuteReader();
                if (reader.Read())
                {
                    mapeo_pais mapeo_pais = loadmapeo_pais(reader);
                    return mapeo_pais;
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
        public bool existById(string idpais, string pais_externo)
        {
            // Uses the same procedure as selectById, reduced to whether any row came back. An
            // exception is reported as false, the same as a missing row.
            SqlDataReader reader = null;
            SqlCommand cmd = null;

            try
            {
                cmd = getSqlCommandSP("sp_mapeo_paisLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@idPais", idpais);
                cmd.Parameters.AddWithValue("@Pais_Externo", pais_externo);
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
        public mapeo_pais loadmapeo_pais(SqlDataReader dr)
        {
            // Needs the reader on a current row that contains idPais and Pais_Externo columns. A
            // DBNull column leaves its property at the default, and a missing column throws from
            // the indexer into the caller's catch.
            mapeo_pais mapeo_pais = new mapeo_pais();

            if (!Convert.IsDBNull(dr["idPais"]))
            {
                mapeo_pais.idPais = dr["idPais"].ToString();
            }

            if (!Convert.IsDBNull(dr["Pais_Externo"]))
            {
                mapeo_pais.Pais_Externo = dr["Pais_Externo"].ToString();
            }

            return mapeo_pais;
        }
    }
}
