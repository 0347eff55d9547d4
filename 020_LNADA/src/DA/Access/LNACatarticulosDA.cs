/*
 * Adds LNA flag columns to catarticulos and fills them from LNAPosicionesRes5, and reads or
 * updates article rows. crearColumnasLNAcatarticulos probes for the columns with two SELECTs, then
 * adds tieneLNA, anexoLNA and anexoLNAanterior. It sets the first two through a join on the NCM
 * code. crearColumnaFechaCatarticulos adds the fechaCatalogos column to LNAPIFECHADEDATOS when a
 * probe query fails. getCatarticulos and CantidadDeArticulos read the articles, and
 * actualizarLNACatarticulos writes back a tieneLNA value per article while advancing a progress
 * bar and a label.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Windows.Forms;
using LNADA.Entidades;

namespace LNADA.DA.Access
{
    public class LNACatarticulosDA
    {
        private string _connection = null;

        public LNACatarticulosDA()
        {
            _connection = LeerDataAccess.Connection;
        }

        /// <summary>
        /// Returns true only when all three columns can be selected and catarticulos has a row. A
        /// missing column makes the query throw, which is logged and gives false.
        /// </summary>
        private bool TienecolumnasLNAcatarticulos()
        {
            OleDbDataReader dataReader = null;
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        cmd.CommandText = "SELECT tieneLNA,anexoLNA,anexoLNAanterior FROM catarticulos";
                        cmd.CommandType = CommandType.Text;
                        dataReader = cmd.ExecuteReader();
                        if (dataReader.Read())
                        {
                            return true;
                        }
                        return false;
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "SELECT tieneLNA,anexoLNA,anexoLNAanterior FROM catarticulos");
                return false;
            }
        }

        /// <summary>
        /// Same probe for tieneLNA alone: true needs the column and at least one row.
        /// </summary>
        private bool TieneColumnaLNA()
        {
            OleDbDataReader dataReader = null;
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        cmd.CommandText = "SELECT tieneLNA FROM catarticulos";
                        cmd.CommandType = CommandType.Text;
                        dataReader = cmd.ExecuteReader();
                        if (dataReader.Read())
                        {
                            return true;
                        }
                        else
                        {
                            return false;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "SELECT tieneLNA FROM catarticulos");
                return false;
            }
        }

        public void crearColumnasLNAcatarticulos()
        {
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    // Both probes must be false. On a database without the columns each probe logs
                    // its error and returns false, which lets the ALTER run. With an empty
                    // catarticulos they also return false; if the columns already exist, the ALTER
                    // then fails and that is only logged.
                    if (!TieneColumnaLNA() && !TienecolumnasLNAcatarticulos())
                    {
                        using (OleDbCommand cmd = new OleDbCommand())
                        {
                            cmd.Connection = con;
                            cmd.CommandText = "ALTER TABLE catarticulos ADD tieneLNA int NULL, anexoLNA varchar(10) NULL, anexoLNAanterior varchar(10) NULL";
                            cmd.CommandType = CommandType.Text;
                            cmd.ExecuteNonQuery();
                        }
                        // The backfill runs only in the call that added the columns, so later
                        // changes to LNAPosicionesRes5 are not carried over by this method.
                        using (OleDbCommand cmd = new OleDbCommand())
                        {
                            cmd.Connection = con;
                            // The left join keeps every article. An article whose ncm matches a
                            // posicion gets tieneLNA 1 and that row's anexo; one with no match
                            // gets tieneLNA 0 and a null anexoLNA. anexoLNAanterior stays null. If
                            // LNAPosicionesRes5 is missing, this update throws and the error is
                            // logged.
                            cmd.CommandText = "update catarticulos left join LNAPosicionesRes5 as lna on catarticulos.ncm=lna.posicion set tieneLNA = iif(lna.posicion is null,0,1),anexoLNA = lna.anexo";
                            cmd.CommandType = CommandType.Text;
                            cmd.ExecuteNonQuery();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "Error al crear las columnas en catarticulos");
            }
        }

        public void crearColumnaFechaCatarticulos()
        {
            try
            {
                if (!ExistecolumnaFechaCatarticulos())
                {
                    using (OleDbConnection con = new OleDbConnection(_connection))
                    {
                        con.Open();
                        using (OleDbCommand cmd = new OleDbCommand())
                        {
                            cmd.Connection = con;
                            // The new column is nullable, so existing date rows keep a null
                            // fechaCatalogos until it is written.
                            cmd.CommandText = "ALTER TABLE LNAPIFECHADEDATOS ADD fechaCatalogos datetime NULL";
                            cmd.CommandType = CommandType.Text;
                            cmd.ExecuteNonQuery();
                        }
                    }

                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "ALTER TABLE dbo.LNAPIFECHADEDATOS ADD fechaCatalogos datetime NULL");
            }

        }

        /// <summary>
        /// Runs the SELECT only to see whether it fails: any exception, including a missing table,
        /// gives false and nothing is logged. When the table itself is missing, the ALTER in
        /// crearColumnaFechaCatarticulos then fails and that error is logged.
        /// </summary>
        private bool ExistecolumnaFechaCatarticulos()
        {
            try
            {
                using (OleDbConnection con = new OleDbConnection(_connection))
                {
                    con.Open();
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        cmd.Connection = con;
                        cmd.CommandText = "SELECT fechaCatalogos FROM LNAPIFECHADEDATOS";
                        cmd.CommandType = CommandType.Text;
                        cmd.ExecuteNonQuery();
                    }
                }
                return true;
            }
            catch (Exception ex)
            {
                return false;
            }
        }

        public int CantidadDeArticulos()
        {
            int CantidadDeArticulos = 0;
            try
            {
                using (OleDbConnection DBConexion = new OleDbConnection(_connection))
                {
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        DBConexion.Open();
                        cmd.Connection = DBConexion;
                        cmd.CommandType = CommandType.Text;
                        // Counting idarticulo skips rows where that column is null. On any error 0
                        // is returned, so the value alone does not tell a failure from an empty
                        // table.
                        cmd.CommandTimeout = 90;
                        cmd.CommandText = "select count(idarticulo) from catarticulos";
                        CantidadDeArticulos = Convert.ToInt32(cmd.ExecuteScalar());
                        return CantidadDeArticulos;
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "select count(idarticulo) from catarticulos");
                return CantidadDeArticulos;
            }
        }

        public DataTable getCatarticulos()
        {
            try
            {
                using (OleDbConnection DBConexion = new OleDbConnection(_connection))
                {
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        DBConexion.Open();
                        cmd.Connection = DBConexion;
                        cmd.CommandType = CommandType.Text;
                        cmd.CommandTimeout = 90;
                        cmd.CommandText = "select idarticulo,ncm from catarticulos";
                        cmd.ExecuteNonQuery();
                        DataTable Tabla = new DataTable();
                        OleDbDataAdapter Adaptador = new OleDbDataAdapter(cmd);
                        // The adapter fills from the already open connection, giving idarticulo
                        // and ncm for every article. On failure the caller gets null rather than
                        // an empty table.
                        Adaptador.Fill(Tabla);
                        return Tabla;
                    }
                }
            }
            catch (Exception ex)
            {
                Utils.setError(ex, "select idarticulo,ncm from catarticulos");
                return null;
            }
        }

        public void actualizarLNACatarticulos(List<Catarticulos> Posiciones, ref ProgressBar pgb_RegistrosCatarticulos, ref Label lbl_registroscatarticulos)
        {
            using (OleDbConnection DBConexion = new OleDbConnection(_connection))
            {
                // Opening happens outside any try, so a connection failure reaches the caller
                // before any row is touched.
                int xClave = 0;
                DBConexion.Open();
                foreach (Catarticulos pos in Posiciones)
                {
                    using (OleDbCommand cmd = new OleDbCommand())
                    {
                        // Each article is tried on its own: a failed update is logged and the loop
                        // goes on, and the progress bar and label skip that article. Example: 100
                        // articles with 2 failures end with the bar advanced by 98 and "98
                        // Registros actualizados".
                        try
                        {
                            cmd.Connection = DBConexion;
                            cmd.CommandType = CommandType.Text;
                            // Only tieneLNA is written; anexoLNA keeps whatever the join in
                            // crearColumnasLNAcatarticulos set.
                            cmd.CommandText = "UPDATE CATARTICULOS SET TIENELNA=@TIENELNA WHERE IDARTICULO=@IDARTICULO";
                            cmd.Parameters.AddWithValue("@TIENELNA", pos.TieneLNA);
                            cmd.Parameters.AddWithValue("@IDARTICULO", pos.IdArticulo);
                            cmd.ExecuteNonQuery();
                            pgb_RegistrosCatarticulos.Increment(1);
                            xClave = xClave + 1;
                            lbl_registroscatarticulos.Text = xClave + " Registros actualizados";
                        }
                        catch (Exception ex)
                        {
                            Utils.setError(ex, "UPDATE CATARTICULOS SET TIENELNA=@TIENELNA WHERE IDARTICULO=@IDARTICULO");
                        }
                    }
                }
            }
        }
    }
}
