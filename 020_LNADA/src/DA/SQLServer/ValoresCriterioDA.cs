/*
 * Rebuilds five SQL Server tables of criterion values from one in-memory list and reports progress
 * through WinForms labels. A single method opens one connection, drops the tables if they exist,
 * and recreates them. It then inserts norms, criterion values, countries, criterion-country-group
 * relations and positions, in that order, so each foreign key target exists before any row refers
 * to it. Any exception goes to Utils.setError and is not rethrown. No transaction wraps the work,
 * so a failure part way leaves the tables as the completed statements left them.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Linq;
using LNADA.Entidades;
using System.Data.SqlClient;
using System.Data;

namespace LNADA.DA.SQLServer
{
    public class ValoresCriterioDA
    {

        /// <summary>
        /// Every table is derived from the ValoresCriterio list alone. The four labels receive
        /// running counts for values, country relations, positions and norms; they are passed by
        /// ref, but only their Text is set. An empty list still drops and recreates all tables,
        /// leaving them empty and the labels untouched.
        /// </summary>
        public void insertar_ValoresCriterio(List<ValorCriterioReferenciaView> ValoresCriterio, ref Label lbl_valoresCriterio, ref Label lbl_Paises, ref Label lbl_Ncm, ref Label lbl_valoresCriterioNormas)
        {
            // Running counts shown on the labels; the countries table has no counter of its own.
            int cantCriterioValor = 0;
            int cantPaises = 0;
            int cantNcm = 0;
            int cantNormas = 0;

            try
            {
                // One open connection serves every statement below, and each command is disposed
                // after its step.
                using (SqlConnection objConn = new SqlConnection(LeerDataAccess.Connection))
                {
                    objConn.Open();

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        // Drops run child-first: Posiciones references Valores_Criterio, which
                        // references Valores_Criterio_Norma, so dropping a parent first would fail
                        // on the foreign key.
                        command.CommandText = "IF OBJECT_ID ('[dbo].[Valores_Criterio_Posiciones]') IS NOT NULL DROP table [dbo].[Valores_Criterio_Posiciones]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandText = "IF OBJECT_ID ('[dbo].[Valores_Criterio]') IS NOT NULL DROP table [dbo].[Valores_Criterio]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandText = "IF OBJECT_ID ('[dbo].[Valores_Criterio_Norma]') IS NOT NULL DROP table [dbo].[Valores_Criterio_Norma]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandText = "IF OBJECT_ID ('[dbo].[Valores_Criterio_Pais]') IS NOT NULL DROP table [dbo].[Valores_Criterio_Pais]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandText = "IF OBJECT_ID ('[dbo].[Valores_Criterio_Rel_Pais]') IS NOT NULL DROP table [dbo].[Valores_Criterio_Rel_Pais]";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        // Creation runs parent-first, the reverse of the drops: Norma and Pais
                        // have no foreign keys, Valores_criterio needs Norma, and Posiciones needs
                        // Valores_criterio.
                        command.CommandText = "CREATE TABLE [dbo].[Valores_Criterio_Norma] ([ID] int, [Valor] [varchar](500) NOT NULL, primary key (ID))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandText = "CREATE TABLE [dbo].[Valores_Criterio_Pais] ([ID] int, [Valor] [varchar](60) NOT NULL, PRIMARY key(ID))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandText = "CREATE TABLE Valores_criterio(id int,valor float,unidad varchar(20), IDNormas int, historico char(1),  FOREIGN KEY (IDNormas) REFERENCES Valores_Criterio_Norma(ID), PRIMARY KEY (ID))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandText = "CREATE TABLE [dbo].[Valores_Criterio_Posiciones] ([ID] int, [Valor] [varchar](20) NOT NULL, IDValorCriterio int, FOREIGN key (IDValorCriterio) references Valores_criterio(id), primary key (ID))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        // Rel_Pais declares no foreign keys, so its IDs are not checked against
                        // the other tables. Its key spans all three columns, so one criterion
                        // value can link the same country under several group numbers.
                        command.CommandText = "CREATE TABLE [dbo].[Valores_Criterio_Rel_Pais] ([IDValorCriterio] int, [IDPais] int, IDGrupo int, PRIMARY key(IDValorCriterio, IDPais, IDGrupo))";
                        command.CommandType = CommandType.Text;
                        command.ExecuteNonQuery();
                    }
                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandType = CommandType.Text;
                        // Keeps the first row seen for each Norma.ID, because ID is the norm
                        // table's primary key. For example, three rows carrying norm 4 give one
                        // insert, which uses the first row's Norma.Valor.
                        var queryNormas = ValoresCriterio.GroupBy(x => new { x.Norma.ID }).Select(y => y.First()).ToList();

                        foreach (var row in queryNormas)
                        {
                            // The command is reused across rows, so the previous row's parameters
                            // must be cleared before new ones are added.
                            command.Parameters.Clear();
                            command.CommandText = "Insert Into [dbo].[Valores_Criterio_Norma] (ID, Valor) " +
                                                                "VALUES (@ID,@Valor)";
                            command.Parameters.AddWithValue("@ID", row.Norma.ID);
                            command.Parameters.AddWithValue("@Valor", row.Norma.Valor);
                            cantNormas = cantNormas + 1;
                            // The label is set before the insert runs, so its count already
                            // includes the row being written.
                            lbl_valoresCriterioNormas.Text = cantNormas.ToString() + " Normas cargadas";
                            command.ExecuteNonQuery();
                        }
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandType = CommandType.Text;

                        // Rows are inserted without deduplication. Two rows with the same ID break
                        // the primary key, and the exception ends the whole load in the catch.
                        foreach (var row in ValoresCriterio)
                        {

                            command.Parameters.Clear();
                            command.CommandText = "INSERT INTO [dbo].[Valores_criterio](id, valor, unidad, IDNormas, historico) VALUES (@id, @valor, @unidad, @IDNormas, @historico)";
                            command.Parameters.AddWithValue("@ID", row.ID);
                            // Rounds to five decimals before storing in the float column; for
                            // example, 1.234567 becomes 1.23457.
                            command.Parameters.AddWithValue("@Valor", Math.Round(row.Valor, 5));
                            // A null Unidad is sent as DBNull, so the column is stored as SQL
                            // NULL.
                            command.Parameters.AddWithValue("@unidad", (object)row.Unidad ?? DBNull.Value);
                            // This ID must name a norm inserted above, or the foreign key rejects
                            // the row.
                            command.Parameters.AddWithValue("@IDNormas", row.Norma.ID);

                            // Historico is stored as the character 1 or 0 in the char(1) column.
                            if (row.Historico)
                            {
                                command.Parameters.AddWithValue("@historico", "1");
                            }
                            else
                            {
                                command.Parameters.AddWithValue("@historico", "0");
                            }

                            cantCriterioValor = cantCriterioValor + 1;
                            lbl_valoresCriterio.Text = cantCriterioValor.ToString() + " Valores cargados";
                            command.ExecuteNonQuery();

                        }


                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandType = CommandType.Text;

                        // Gathers every country from every group of every row, so the same country
                        // can appear many times.
                        var listGrupo = new List<ClaveValor>();

                        foreach (var row in ValoresCriterio)
                        {
                            foreach (var grupo in row.Grupos)
                            {
                                foreach (var pais in grupo.Paises)
                                {
                                    listGrupo.Add(pais);
                                }
                            }
                        }

                        // Keeps the first entry for each country ID to match the table's primary
                        // key. If two entries share an ID but have different names, the first
                        // one's Valor is stored.
                        listGrupo = listGrupo.GroupBy(x => new { x.ID })
                            .Select(y => y.First())
                            .ToList();

                        foreach (var pais in listGrupo)
                        {

                            command.Parameters.Clear();
                            command.CommandText = "Insert Into [dbo].[Valores_Criterio_Pais] (ID, Valor) " +
                                                                "VALUES (@ID,@Valor)";
                            command.Parameters.AddWithValue("@ID", pais.ID);
                            command.Parameters.AddWithValue("@Valor", pais.Valor);
                            command.ExecuteNonQuery();
                        }

                        // Builds one relation per criterion value, country and group by reusing
                        // ClaveValor: ID holds the country and Valor holds the group number as
                        // text.
                        var listRelpaises = new List<ClaveValor>();

                        foreach (var row in ValoresCriterio)
                        {
                            foreach (var grupo in row.Grupos)
                            {
                                foreach (var pais in grupo.Paises)
                                {
                                    ClaveValor cv = new ClaveValor();
                                    cv.IDValorCriterio = row.ID;
                                    cv.ID = pais.ID;
                                    // The group number travels as a string and is bound as the
                                    // IDGrupo parameter, which SQL Server converts into the int
                                    // column.
                                    cv.Valor = grupo.Numero.ToString();

                                    listRelpaises.Add(cv);
                                }
                            }
                        }

                        // Deduplicates on all three key columns. For example, a row with ID 7
                        // whose group 2 lists country 32 twice yields a single (7, 32, 2) relation
                        // instead of a key violation.
                        listRelpaises = listRelpaises.GroupBy(x => new { x.IDValorCriterio, x.ID, x.Valor })
                            .Select(y => y.First())
                            .ToList();

                        foreach (var pais in listRelpaises)
                        {
                            using (var command2 = new SqlCommand())
                            {
                                command.Parameters.Clear();
                                command.CommandText = "Insert Into [dbo].[Valores_Criterio_Rel_Pais] (IDValorCriterio, IDPais, IDGrupo) " +
                                                                    "VALUES (@IDValorCriterio,@IDPais,@IDGrupo)";
                                command.Parameters.AddWithValue("@IDValorCriterio", pais.IDValorCriterio);
                                command.Parameters.AddWithValue("@IDPais", pais.ID);
                                command.Parameters.AddWithValue("@IDGrupo", pais.Valor);
                                cantPaises = cantPaises + 1;
                                lbl_Paises.Text = cantPaises.ToString() + " Relaciones de paises";
                                command.ExecuteNonQuery();
                            }
                        }
                    }

                    using (var command = new SqlCommand())
                    {
                        command.Connection = objConn;
                        command.CommandType = CommandType.Text;

                        var posicionesUnicas = new List<ClaveValor>();

                        foreach (var row in ValoresCriterio)
                        {
                            foreach (var pos in row.Posiciones)
                            {
                                // Stamps each position with the ID of the row it came from; this
                                // writes into the caller's ClaveValor objects, not into copies.
                                pos.IDValorCriterio = row.ID;

                                posicionesUnicas.Add(pos);
                            }
                        }

                        // Keeps one position per ID because ID is the table's primary key. Each
                        // position therefore links to a single criterion value: the one stamped on
                        // the first object collected for that ID.
                        posicionesUnicas = posicionesUnicas.GroupBy(x => new { x.ID }).Select(y => y.First()).ToList();

                        foreach (var posicion in posicionesUnicas)
                        {
                            command.Parameters.Clear();
                            command.CommandText = "Insert Into [dbo].[Valores_Criterio_Posiciones] (ID, Valor, IDValorCriterio) " +
                                                                "VALUES (@ID, @Valor, @IDValorCriterio)";
                            command.Parameters.AddWithValue("@ID", posicion.ID);
                            command.Parameters.AddWithValue("@Valor", posicion.Valor);
                            command.Parameters.AddWithValue("@IDValorCriterio", posicion.IDValorCriterio);
                            cantNcm = cantNcm + 1;
                            lbl_Ncm.Text = cantNcm.ToString() + " Relaciones de NCM cargadas";
                            command.ExecuteNonQuery();
                        }
                    }
                }
            }

            catch (Exception ex)
            {
                // Errors from any step are logged through Utils.setError with a fixed message and
                // swallowed, so the method returns normally either way.
                LNADA.Entidades.Utils.setError(ex, "Error cargardo tabla djcp");
            }
        }
    }
}
