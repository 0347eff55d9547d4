/*
 * Copies the in-memory lists of a Posiciones object into database tables through OleDb, with one
 * method per table. Each method opens its own connection from LeerDataAccess.Connection and
 * prepares a single text INSERT. For every list item it then clears and rebinds the parameters,
 * runs the insert, and advances the caller's progress bar and counter label.
 * LeerDataAccess.Conectar must have filled Connection before any of these run. Rows go in one at a
 * time with no transaction, so an exception part way through stops the loop, disposes the
 * connection and leaves the rows already written in the table.
 */
using System.Data;
using System.Windows.Forms;

namespace LNA.LNA
{
    public class AccessFactory
    {
        /// <summary>
        /// Inserts each LnaPosicionesRes item. The comodin column is always written as the literal
        /// 0, so the item's own comodin string is never stored.
        /// </summary>
        public void CargarLnaPosicionesRes5(Posiciones Posiciones, ref ProgressBar pgb, ref Label lna_insertadas)
        {
            int i = 0;

            using (var cnn = new System.Data.OleDb.OleDbConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new System.Data.OleDb.OleDbCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;


                    // OleDb binds parameters by position, not by name, so the order of the Add
                    // calls below must match the order of @Posicion and @anexo in this statement.
                    cmd.CommandText = "Insert Into LNAPosicionesRes5 (Posicion, anexo,comodin) Values (@Posicion, @anexo,0)";
                    foreach (LnaPosicionesRes5 posicion in Posiciones.LnaPosicionesRes)
                    {
                        // Clearing is needed because one command object is reused for every row;
                        // without it, the second row would carry four parameters.
                        cmd.Parameters.Clear();
                        cmd.Parameters.Add(new System.Data.OleDb.OleDbParameter("Posicion", posicion.posicion));
                        cmd.Parameters.Add(new System.Data.OleDb.OleDbParameter("anexo", posicion.anexo));
                        cmd.ExecuteNonQuery();
                        // The bar and label move only after the insert returns. After three
                        // successful rows the label reads "3 Posiciones cargadas", and an empty
                        // list leaves both untouched.
                        pgb.Increment(1);
                        i++;
                        lna_insertadas.Text = i.ToString() + " Posiciones cargadas";
                        
                    }

                }
            }

        }
        /// <summary>
        /// Writes every Dumping item's posicion into the NCM column of NCM_DUMPING, using the same
        /// per-row clear, insert and count loop.
        /// </summary>
        public static void insertar_NCM_DUMPING(Posiciones Posiciones, ref ProgressBar pgb, ref Label dumping_insertados)
        {
            int i = 0;

            using (var cnn = new System.Data.OleDb.OleDbConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new System.Data.OleDb.OleDbCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;
                    cmd.CommandText = "Insert Into NCM_DUMPING (NCM) VALUES (@Posicion)";
                    foreach (Dumping dumping in Posiciones.Dumping)
                    {
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@Posicion", dumping.posicion);
                        cmd.ExecuteNonQuery();

                        pgb.Increment(1);
                        i++;
                        dumping_insertados.Text = i.ToString() + " Posiciones cargadas";
                    }

                }
            }

        }

        /// <summary>
        /// Same loop as the dumping insert, but it reads Posiciones.Djcp and writes each ncm into
        /// DJCP. Progress is reported into the label passed as dumping_insertados.
        /// </summary>
        public static void insertar_NCM_DJCP(Posiciones Posiciones, ref ProgressBar pgb, ref Label dumping_insertados)
        {
            int i = 0;

            using (var cnn = new System.Data.OleDb.OleDbConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new System.Data.OleDb.OleDbCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;
                    cmd.CommandText = "Insert Into DJCP (NCM) VALUES (@Posicion)";
                    foreach (DJCP djcp in Posiciones.Djcp)
                    {
                        cmd.Parameters.Clear();
                        cmd.Parameters.AddWithValue("@Posicion", djcp.ncm);
                        cmd.ExecuteNonQuery();

                        pgb.Increment(1);
                        i++;
                        dumping_insertados.Text = i.ToString() + " Posiciones cargadas";
                    }

                }
            }

        }
        public static void insertar_ExcepcionesObservacionZaltano(Posiciones Posiciones,ref ProgressBar pgb, ref Label excepciones_isnertadas)
        {
            int i = 0;

            using (var cnn = new System.Data.OleDb.OleDbConnection(LeerDataAccess.Connection))
            {
                using (var cmd = new System.Data.OleDb.OleDbCommand())
                {
                    cnn.Open();
                    cmd.Connection = cnn;
                    cmd.CommandType = CommandType.Text;
                    cmd.CommandText = "INSERT INTO ExcepcionesObservacionZaltano ([NombreObservacion], [ExcepcionObservacion], [ExcepcionID], [Posicion]) VALUES  (@NombreObservacion, @ExcepcionObservacion, @ExcepcionID, @Posicion)";
                    foreach (Excepciones excepcion in Posiciones.Excepciones)
                    {
                        cmd.Parameters.Clear();
                        // The four parameters are added in the same order as the VALUES list,
                        // which positional OleDb binding relies on. All four values are strings
                        // and default to empty from the Excepciones constructor.
                        cmd.Parameters.AddWithValue("@NombreObservacion", excepcion.nombre);
                        cmd.Parameters.AddWithValue("@ExcepcionObservacion", excepcion.observacion);
                        cmd.Parameters.AddWithValue("@ExcepcionID", excepcion.excepcionID);
                        cmd.Parameters.AddWithValue("@Posicion", excepcion.posicion);
                        cmd.ExecuteNonQuery();

                        pgb.Increment(1);
                        i++;
                        excepciones_isnertadas.Text = i.ToString() + " Posiciones cargadas";
                    }

                }
            }

        }

    }
}
