/*
 * Reads and writes country rows through stored procedures, and turns each result row into a PAIS
 * with loadPAIS. Every method gets a command from DaoBase and runs it. Its finally block calls
 * closeConnection, closeCmd and checkOK, and also closes the reader where one is used. Errors are
 * caught and passed to setError with _message instead of being thrown. Callers therefore see
 * failure only as a sentinel value: -1 from the int methods, null for single objects, false from
 * existById, and an empty or partly filled list from the list methods.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Privenex.Persistence.Exception;
using Privenex.Persistence.SQLServer;
using Privenex.Util;
using Privenex.Persistence.Connection;
using System.Collections.Generic;
using System.ComponentModel;

namespace Privenex.CargaMasiva.Net.DAL.DA
{
    /// <summary>
    /// Description of PAISDA.
    /// </summary>
    public class PAISDA : DaoBase
    {
        ///////////////////////////////////////////////////////////////////////////////////////////////////
        public int insert(PAIS pais)
        {
            // Declared outside try so that finally can close it even when getSqlCommandSP throws.
            SqlCommand cmd = null;
            try {
                cmd = getSqlCommandSP("sp_PAISInsert");
                cmd.Parameters.AddWithValue("@id", pais.id);
                cmd.Parameters.AddWithValue("@descripcion", pais.descripcion);

                // Reads the procedure's RETURN value, which is only filled after ExecuteNonQuery
                // completes.
                SqlParameter prm_op = cmd.Parameters.Add("@Return", SqlDbType.Int);
                prm_op.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();
                int retorno = Convert.ToInt32(prm_op.Value);
                // A positive return code is treated as failure and mapped to -1, while zero or a
                // negative code is passed back unchanged. For example, RETURN 2 gives -1 and
                // RETURN 0 gives 0.
                if (retorno>0)
                {
                    // Logs only a fixed message; the return code itself is not written.
                    Log.Logger.Error("Error");
                    return (-1);
                    
                }
                return retorno;
            }
            catch (Exception ex) {
                // After setError, the finally block runs and control falls through to return -1.
                setError(ex, _message);
            }
            finally {
                closeConnection(); 
                closeCmd(cmd);
                checkOK();
            }
            return -1;
        }
		
        public int update(PAIS pais)
        {
            SqlCommand cmd = null;
            try {
                cmd = getSqlCommandSP("sp_PAISUpdate");
                cmd.Parameters.AddWithValue("@id", pais.id);
                cmd.Parameters.AddWithValue("@descripcion", pais.descripcion);
                // Returns the affected row count reported by the server, and unlike insert, no
                // return code is read.
                return cmd.ExecuteNonQuery(); 
            }
            catch(Exception ex) {
                setError(ex, _message);
            }
            finally {
                closeConnection(); 
                closeCmd(cmd);
                checkOK();
            }
            return -1;
        }

		/// <summary>
		/// Every branch returns selectAll(), so neither a null form nor its IDs narrow the result.
		/// </summary>
		public  List<PAIS> selectBy(Privenex.Util.Crud.ICRUD form){
			if(form == null)
				return selectAll();			
			if(form.getID() == -1 && form.getID2() == -1)
				return selectAll();			
			return selectAll();		
		}
		public  static List<PAIS> selectBy(int id1, int id2)
        {		
		   return null;
		}
		
        public PAIS create(string id,
                string descripcion)
        {
            // Uses the same insert procedure as insert. A positive return code is logged and
            // gives null. The result is built from the arguments, not read back from the
            // database. Null means the call threw or the procedure reported failure.
            SqlCommand cmd = null;
            try {
                cmd = getSqlCommandSP("sp_PAISInsert");
                cmd.Parameters.AddWithValue("@id", id);
				cmd.Parameters.AddWithValue("@descripcion", descripcion);
                SqlParameter prm_op = cmd.Parameters.Add("@Return", SqlDbType.Int);
                prm_op.Direction = ParameterDirection.ReturnValue;

                cmd.ExecuteNonQuery();
                int retorno = Convert.ToInt32(prm_op.Value);
                if (retorno>0)
                {
                    Log.Logger.Error("Error");
                    return null;
                }
                PAIS pais = new PAIS();
		        pais.id              = id;
				pais.descripcion     = descripcion;
				return pais;
            }
            catch (Exception ex) {
                setError(ex, _message);
                return null;
            }
            finally {
                closeConnection(); 
                closeCmd(cmd);
                checkOK();
            }
        }

        /// <summary>
        /// Passes both filters to sp_PAISLoadDynamically, which decides which rows match; rows are
        /// added in the order the reader returns them.
        /// </summary>
        public List<PAIS> selectBy(
                string id,
                string descripcion)
        {
            SqlDataReader dr = null;
            SqlCommand cmd   = null;
            // Created before try, so every return path hands back a non-null list.
            List<PAIS> pais  = new List<PAIS>();
            try{
        
                cmd = getSqlCommandSP("sp_PAISLoadDynamically");
                cmd.Parameters.AddWithValue("@id", id);
                cmd.Parameters.AddWithValue("@descripcion", descripcion);
                
                dr = cmd.ExecuteReader();
                while (dr.Read()) {
                    PAIS _pais = loadPAIS(dr);
				    pais.Add(_pais);
                }
                return pais;
            } catch(Exception ex) {
                setError(ex, _message);
                // On error, the rows read before the failure are still returned as the result.
                return pais;
            } finally {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();		
            }
        }

        public List<PAIS> selectAll()
        {
            SqlDataReader dr = null;
            SqlCommand cmd   = null;
            // Created before try, as in selectBy, so the list is never null.
            List<PAIS> pais  = new List<PAIS>();
            try{
        
                // Takes no parameters and adds every row the procedure returns.
                cmd = getSqlCommandSP("sp_PAISLoadAll");
                
                dr = cmd.ExecuteReader();
                while (dr.Read()) {
                    PAIS _pais = loadPAIS(dr);
				    pais.Add(_pais);
                }
                return pais;
            } catch(Exception ex) {
                setError(ex, _message);
                return pais;
            } finally {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();		
            }
        }

        /// <summary>
        /// Returns the affected row count, or -1 if the call threw.
        /// </summary>
        public int deleteById(string id)
        {
            SqlCommand cmd = null;
            try {
                cmd = getSqlCommandSP("sp_PAISDelete");
                cmd.Parameters.AddWithValue("@id", id);
                return cmd.ExecuteNonQuery();
            }
            catch(Exception ex) {
                setError(ex, _message);
                return -1;
            }
            finally {
               closeConnection();
               closeCmd(cmd);
               checkOK();
            }
        }

        /// <summary>
        /// Uses the same procedure as deleteById, keyed by pais.id. A null pais throws inside try
        /// and so also gives -1.
        /// </summary>
        public int delete(PAIS pais)
        {
            SqlCommand cmd = null;
            try {
                cmd = getSqlCommandSP("sp_PAISDelete");
                cmd.Parameters.AddWithValue("@id", pais.id);
               return cmd.ExecuteNonQuery();
            } catch(Exception ex) {
                setError(ex, _message);
                return -1;
            } finally {
                closeConnection();
                closeCmd(cmd);
                checkOK();
            }
        }

        public PAIS selectById(string id)
        {
            SqlDataReader dr = null;
            SqlCommand cmd   = null;
            try{
                cmd = getSqlCommandSP("sp_PAISLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@id", id);
                
                dr = cmd.ExecuteReader();
                // Only the first row is read. Null stands for both no match and an error, so
                // callers cannot tell the two apart from the value alone.
                if (dr.Read()) {
                    PAIS pais = loadPAIS(dr);
			        return pais;
                }
                return null;
            } catch(Exception ex) {
                setError(ex, _message);
                return null;
            } finally {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();		
            }
        }
		 /*
         * Este metodo retorna TRUE si el PAIS existe o FALSE en cuyo caso no existe.
         */ 
        public bool existById(string id)
        {
            SqlDataReader dr = null;
            SqlCommand cmd   = null;
            try{
                // Runs the same lookup as selectById and returns true as soon as one row exists;
                // an error also gives false.
                cmd = getSqlCommandSP("sp_PAISLoadByPrimaryKey");
                cmd.Parameters.AddWithValue("@id", id);
                
                dr = cmd.ExecuteReader();
                if (dr.Read()) {    
                    return true;
                }
                return false;
            } catch(Exception ex) {
                setError(ex, _message);
                return false;
            } finally {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();		
            }
        }
///////////////////////////////////////////////////////////////////////////////////

        public PAIS loadPAIS(SqlDataReader dr)
        {
            // A column holding DBNull leaves the matching property at its default. The reader must
            // expose columns named id and descripcion, or the indexer throws.
            PAIS pais = new PAIS();
            if (!Convert.IsDBNull(dr["id"])) pais.id = dr["id"].ToString();
            if (!Convert.IsDBNull(dr["descripcion"])) pais.descripcion = dr["descripcion"].ToString();
            return pais;
        }
    }
}
