/*
 * Task row whose dates, priority and user names are all kept as strings, alongside a module name
 * and a Terminada flag. Nothing here ties FechaTerminada being filled to Terminada being true.
 */
using Privenex.Clasifica.Modelo.Models;

namespace Privenex.Clasifica.Modelo.ViewModels.Tareas
{
    public class TareaView
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public string Modulo { get; set; }
        public string FechaCreacion { get; set; }
        public string FechaTerminada { get; set; }
        public bool Terminada { get; set; }
        public string Prioridad { get; set; }
        public string UsuarioCreacion { get; set; }
        public string UsuarioResponsable { get; set; }
    }
}
