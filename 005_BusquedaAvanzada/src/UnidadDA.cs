/*
 * Loads every row of the unidades table into Unidad objects through loadUnidad. If anything
 * throws, it returns the list read so far.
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
	/// Description of UnidadDA.
	/// </summary>
	public class UnidadDA : DaoBase
	{
        public List<Unidad> selectAll()
        {
            SqlDataReader dr = null;
            SqlCommand cmd = null;
            List<Unidad> lstunidad = new List<Unidad>();

            try
            {

                string squery;
                // Select * means loadUnidad depends on the table having id, descripcion and simple
                // columns; a missing column throws and is caught below.
                squery = "Select * from unidades";
                cmd = getSqlCommandText(squery);

                dr = cmd.ExecuteReader();
                while (dr.Read())
                {
                    Unidad _UnidadEntidad = loadUnidad(dr);
                    lstunidad.Add(_UnidadEntidad);
                }
                return lstunidad;
            }
            catch (Exception ex)
            {
                setError(ex, _message);
                // Rows mapped before the failure stay in the returned list.
                return lstunidad;
            }
            finally
            {
                closeConnection();
                closeCmd(cmd);
                closeDataReader(dr);
                checkOK();
            }

        }

    

        public Unidad loadUnidad(SqlDataReader dr)
        {
            Unidad UnidadEntidad = new Unidad();
            // id is converted through its text form, so a stored 12 becomes 12. Text that is not
            // an integer throws FormatException, which ends the loop in selectAll.
            if (!Convert.IsDBNull(dr["id"])) UnidadEntidad.ID = int.Parse(dr["id"].ToString());
            if (!Convert.IsDBNull(dr["descripcion"])) UnidadEntidad.Descripcion =  dr["descripcion"].ToString();
            if (!Convert.IsDBNull(dr["simple"])) UnidadEntidad.Simple = dr["simple"].ToString();
            return UnidadEntidad;
        }
	}
}
