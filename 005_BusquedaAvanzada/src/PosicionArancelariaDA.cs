/*
 * Reads tariff positions from the ncm table with inline SQL and turns each row into a
 * PosicionArancelaria through loadPosicion. Each position and its description are built by
 * concatenating numbered text columns. Errors go to setError, and the list read so far is
 * returned. The finally blocks close the connection, command and reader.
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
    /// Description of PosicionArancelariaDA.
    /// </summary>
    public partial class PosicionArancelariaDA : DaoBase
    {

        public  List<PosicionArancelaria> SelectByPosicion(string Posicion)
        {
            SqlDataReader dr = null;
            SqlCommand cmd   = null;
            List<PosicionArancelaria> CatalogoNcm  = new List<PosicionArancelaria>();
            try{
        
              string squery;
              // The position is [001] + '.' + [002] + [003], so "8471", "30" and "12" give
              // "8471.3012". The filter matches that text anywhere, so "3012" also finds it. Under
              // SQL Server's default null-concatenation setting, a NULL part makes the whole
              // position NULL, and such rows fail the LIKE.
              squery = "Select [001] + '.' + [002] + [003] as Posicion,[004] + [005] + [006] + [007] + [008] + [009] + [010] as Descripcion from ncm where ([001] + '.' + [002] + [003]) like '%' + @Posicion + '%'";
              cmd = getSqlCommandText(squery);
              // A null input becomes an empty string, which turns the pattern into '%%' and
              // matches every row whose position is not NULL. A % or _ in the input acts as a
              // wildcard.
              cmd.Parameters.AddWithValue("@Posicion", Posicion ?? "");
                
                dr = cmd.ExecuteReader();
                while (dr.Read()) {
                    PosicionArancelaria _Posicionarancelaria = loadPosicion(dr);
				    CatalogoNcm.Add(_Posicionarancelaria);
                }
                return CatalogoNcm;
            } catch(Exception ex) {
                setError(ex, _message);
                return CatalogoNcm;
            } finally {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();		
            }
        }
		
        public List<PosicionArancelaria> SelectAll()
        {
            SqlDataReader dr = null;
            SqlCommand cmd   = null;
			List<PosicionArancelaria> CatalogoNcm  = new List<PosicionArancelaria>();
            try{
        
              string squery;
              // Uses the same column concatenation as SelectByPosicion, with no filter.
              squery = "Select [001] + '.' + [002] + [003] as Posicion,[004] + [005] + [006] + [007] + [008] + [009] + [010] as Descripcion from ncm";
              cmd = getSqlCommandText(squery);
                
                dr = cmd.ExecuteReader();
                while (dr.Read()) {
                    PosicionArancelaria _Posicionarancelaria = loadPosicion(dr);
				    CatalogoNcm.Add(_Posicionarancelaria);
                }
                return CatalogoNcm;
            } catch(Exception ex) {
                setError(ex, _message);
                return CatalogoNcm;
            } finally {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();		
            }
        }

 

///////////////////////////////////////////////////////////////////////////////////

        public PosicionArancelaria loadPosicion(SqlDataReader dr)
        {
            PosicionArancelaria Posicionarancelaria = new PosicionArancelaria();
            // A NULL concatenation arrives as DBNull and leaves the property unset.
            if (!Convert.IsDBNull(dr["Posicion"])) Posicionarancelaria.Posicion = dr["Posicion"].ToString();
            if (!Convert.IsDBNull(dr["Descripcion"])) Posicionarancelaria.Descripcion = dr["Descripcion"].ToString();
            return Posicionarancelaria;
        }
    }
}
