/*
 * Gets credentials for a remote API and loads cancellation data for one terminal, returning the
 * outcome as an integer exit code. The user name comes from the first argument and the terminal
 * identifier from the second. The password is read from the system property table, and a
 * connection form is shown repeatedly while none is stored. With user, terminal and a connection
 * string present, the data load is retried after each form until it succeeds. The form's static
 * Cancelar flag ends either loop with code 3, and caught exceptions are logged and mapped to codes
 * 1 or 2.
 */
using System;
using System.Net;
using System.Net.Http;
using System.Windows.Forms;

namespace TemporalesWeb
{
    public static class Program
    {
        /// <summary>
        /// Main
        /// </summary>
        /// <param name="args">array argumentos: Usuario, Interno</param>
        /// <returns><para>0: Todo OK</para>
        ///          <para>1: Excepcion de tipo ErrorArgumentException: Parametros errados.</para>
        ///          <para>2: Excepcion de tipo ErrorConexion: Comunicacion con la APIRestEntidad.</para>
        ///          <para>3: Cancelado por el usuario.</para>
        ///          <para>4: Parametros incompletos.</para></returns>
        [STAThread]
        private static int Main(string[] args)
        {
            int i = 0;
            // Null when fewer than two arguments are passed; the check after the handshake turns
            // that into exit code 4.
            var interno = args.Length > 1 ? args[1] : null;
            Biblioteca._Usuario usuario = new Biblioteca._Usuario();

            try
            {
                #region HANDSHAKE
                if (i == 0)
                {
                    // With no arguments at all this indexing throws IndexOutOfRangeException,
                    // which only the general handler catches, so the exit code is 1 rather than 4.
                    string UserName = args[0];
                    string Password = string.Empty;
                    usuario = new Biblioteca._Usuario(UserName, Password);

                    // Each pass re-reads the property table, so the loop ends once a non-blank
                    // value is stored under temporaleswebPSW or the form sets Cancelar.
                    do
                    {
                        // Se intenta obtener el password local.
                        if (Biblioteca.TablaSistema.ListaPropiedades.ContainsKey("temporaleswebPSW"))
                        {
                            Password = Biblioteca.TablaSistema.ListaPropiedades["temporaleswebPSW"];
                            usuario = new Biblioteca._Usuario(UserName, Password);
                        }
                        else
                        {
                            // Cancelar is checked before every showing, so a cancel on the
                            // previous form exits with 3 instead of reopening it.
                            if (!FormConexionAPI.Cancelar)
                            {
                                // Se muestra el form para conectar con APIRestFolder.
                                Application.EnableVisualStyles();
                                // Application.Run blocks until the form closes, and the form
                                // receives the usuario built with the still-empty password.
                                Application.Run(new FormConexionAPI(usuario));
                                i = 1;
                            }
                            else
                            {
                                // Salida por el usuario.
                                Privenex.Fenrador.Desktop.Log.Add("Inicio de sesion cancelado por el usuario");
                                return 3;
                            }
                        }
                    } while (string.IsNullOrWhiteSpace(Password));
                }
                #endregion

                // Both the user name and the terminal must be non-blank, but a blank password is
                // not checked here.
                if (!string.IsNullOrWhiteSpace(usuario.Usuario) && !string.IsNullOrWhiteSpace(interno))
                {
                    #region LOAD CONFIG EJECUTABLE
                    // An empty connection string is treated like a bad parameter and yields 1.
                    if (!string.IsNullOrWhiteSpace(Biblioteca.ConexionTemporalesWeb_SQL.ConnectionString))
                    {
                        // Se cargan los datos del terminal.
                        if (Biblioteca.ConexionAPI.LoadData_Cancelaciones_SQL(usuario.Usuario, interno, usuario.Password).Result)
                        {
                            return 0;
                        }
                        else
                        {
                            // After each form closes the load is attempted again with the same
                            // usuario instance, so the loop ends on success, falling through to
                            // return 0, or on cancel with 3.
                            do
                            {
                                if (!FormConexionAPI.Cancelar)
                                {
                                    // Se muestra el form para conectar con APIRestEntidad.
                                    Application.EnableVisualStyles();
                                    Application.Run(new FormConexionAPI(usuario));
                                    i = 1;
                                }
                                else
                                {
                                    // Salida por el usuario.
                                    Privenex.Fenrador.Desktop.Log.Add("Inicio de sesion cancelado por el usuario");
                                    return 3;
                                }
                            } while (!Biblioteca.ConexionAPI.LoadData_Cancelaciones_SQL(usuario.Usuario, interno, usuario.Password).Result);
                        }
                    }
                    else
                    {
                        Privenex.Fenrador.Desktop.Log.Add("ERROR! Cadena de conexion vacia");
                        return 1;
                    }
                    #endregion
                }
                else
                {
                    Privenex.Fenrador.Desktop.Log.Add("ERROR! Parametros incompletos -> Usuario / Interno");
                    return 4;
                }
                // Todo OK.
                return 0;
            }
            catch (WebException ex)
            {
                // Network and timeout failures map to 2, while argument errors and any other
                // exception map to 1.
                Privenex.Fenrador.Desktop.Log.Add("ERROR! " + ex.Message);
                return 2;
            }
            catch (HttpRequestException ex)
            {
                Privenex.Fenrador.Desktop.Log.Add("ERROR! " + ex.Message);
                return 2;
            }
            catch (TimeoutException ex)
            {
                Privenex.Fenrador.Desktop.Log.Add("ERROR! " + ex.Message);
                return 2;
            }
            catch (ArgumentException ex)
            {
                Privenex.Fenrador.Desktop.Log.Add("ERROR! " + ex.Message);
                return 1;
            }
            catch (Exception ex)
            {
                Privenex.Fenrador.Desktop.Log.Add("ERROR! " + ex.Message);
                return 1;
            }
        }
    }
}
