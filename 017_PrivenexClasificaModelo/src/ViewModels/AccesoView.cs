/*
 * One access record naming Controlador, Accion, Plataforma and a non-nullable Fecha, plus the
 * user's ID, first name, last name and Usuario text.
 */
using System;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class AccesoView
    {
        public int ID { get; set; }
        public string Controlador { get; set; }
        public string Accion { get; set; }
        public string Plataforma { get; set; }
        public DateTime Fecha { get; set; }
        public string UsuarioID { get; set; }
        public string NombreUsuario { get; set; }
        public string ApellidoUsuario { get; set; }
        public string Usuario { get; set; }
    }
}
