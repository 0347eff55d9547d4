/*
 * SQL Server counterpart of the OleDb loader: the same four methods copy the Posiciones lists into
 * the same tables through SqlClient, each with its own connection built from
 * LeerDataAccess.Connection and one reused INSERT command. SqlClient matches parameters by name
 * rather than position. Every loop here advances the progress bar and rewrites the label before
 * calling ExecuteNonQuery. Because of that order, a row whose insert throws has already been
 * counted, so the label can show one more than the rows actually stored.
 */
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace LNA.LNA
{
    public class SqlFactory
    {
        /// <summary>
        /// comodin is fixed at 0 in the statement; LnaPosicionesRes5.comodin is not read.
        /// </summary>
        public void CargarLnaPosicionesRes5(Posiciones Posiciones, ref ProgressBar pgb, ref Label lna_insertados)
        {
            int i = 0;

            using (var cnn = new SqlConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new SqlCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;


                    cmd.CommandText = "Insert Into LNAPosicionesRes5 (Posicion, anexo,comodin) Values (@Posicion, @anexo,0)";
                    foreach (LnaPosicionesRes5 posicion in Posiciones.LnaPosicionesRes)
                    {
                        // Parameters are cleared on each row because one command object serves the
                        // whole loop.
                        cmd.Parameters.Clear();
                        // The names lack the @ prefix; SqlClient adds it when missing, so they
                        // still match @Posicion and @anexo.
                        cmd.Parameters.Add(new SqlParameter("Posicion", posicion.posicion));
                        cmd.Parameters.Add(new SqlParameter("anexo", posicion.anexo));

                        // Counting happens before the insert. With five items where the third
                        // fails, the label shows "3 Posiciones cargadas" while only two rows were
                        // written.
                        pgb.Increment(1);
                        i++;
                        lna_insertados.Text = i.ToString() + " Posiciones cargadas";


                        cmd.ExecuteNonQuery();
                    }

                }
            }

        }
        /// <summary>
        /// Writes each Dumping posicion into NCM_DUMPING.NCM, counting each row before its insert
        /// runs.
        /// </summary>
        public static void insertar_NCM_DUMPING(Posiciones Posiciones, ref ProgressBar pgb, ref Label dumping_insertados)
        {
            int i = 0;

            using (var cnn = new SqlConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new SqlCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;
                    cmd.CommandText = "Insert Into NCM_DUMPING (NCM) VALUES (@Posicion)";
                    foreach (Dumping dumping in Posiciones.Dumping)
                    {
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@Posicion", dumping.posicion);

                        pgb.Increment(1);
                        i++;
                        dumping_insertados.Text = i.ToString() + " Posiciones cargadas";
                        cmd.ExecuteNonQuery();
                    }

                }
            }

        }
        /// <summary>
        /// Writes each DJCP ncm into DJCP.NCM. An empty list opens and closes the connection with
        /// no insert and no change to the UI.
        /// </summary>
        public static void insertar_NCM_DJCP(Posiciones Posiciones, ref ProgressBar pgb, ref Label djcp_insertados)
        {
            int i = 0;

            using (var cnn = new SqlConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new SqlCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;
                    cmd.CommandText = "Insert Into DJCP (NCM) VALUES (@Posicion)";
                    foreach (DJCP djcp in Posiciones.Djcp)
                    {
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@Posicion", djcp.ncm);

                        pgb.Increment(1);
                        i++;
                        djcp_insertados.Text = i.ToString() + " Posiciones cargadas";
                        cmd.ExecuteNonQuery();
                    }

                }
            }

        }
        public static void insertar_ExcepcionesObservacionZaltano(Posiciones Posiciones, ref ProgressBar pgb, ref Label excepciones_isnertadas)
        {
            int i = 0;

            using (var cnn = new SqlConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new SqlCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;
                    // Schema-qualified with dbo, unlike the OleDb statement for the same table.
                    // Values bind by name, so the order of the AddWithValue calls below does not
                    // matter.
                    cmd.CommandText = "INSERT INTO [dbo].[ExcepcionesObservacionZaltano] ([NombreObservacion], [ExcepcionObservacion], [ExcepcionID], [Posicion]) VALUES  (@NombreObservacion, @ExcepcionObservacion, @ExcepcionID, @Posicion)";
                    foreach (Excepciones excepcion in Posiciones.Excepciones)
                    {
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@NombreObservacion", excepcion.nombre);
                        cmd.Parameters.AddWithValue("@ExcepcionObservacion", excepcion.observacion);
                        cmd.Parameters.AddWithValue("@ExcepcionID", excepcion.excepcionID);
                        cmd.Parameters.AddWithValue("@Posicion", excepcion.posicion);

                        pgb.Increment(1);
                        i++;
                        excepciones_isnertadas.Text = i.ToString() + " Posiciones cargadas";
                        cmd.ExecuteNonQuery();
                    }

                }
            }

        }

    }
}
