/*
 * Flat view with an ID, a Descripcion and a Terminada bool. The dates, Modulo, Prioridad and the
 * users are all strings, so no conversion happens here.
 */
namespace ModeloClasifica.ViewModels.Tareas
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
