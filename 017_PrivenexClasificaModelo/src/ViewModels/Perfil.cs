/*
 * Profile fields for a user: Usuario, Nombre, Apellido, Contraseña, Empresa, Direccion, Ocupacion
 * and Telefono, all as text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class Perfil
    {
        public string Usuario { get; set; }

        public string Nombre { get; set; }

        public string Apellido { get; set; }

        public string Contraseña { get; set; }

        public string Empresa { get; set; }

        public string Direccion { get; set; }

        public string Ocupacion { get; set; }

        public string Telefono { get; set; }
    }
}
