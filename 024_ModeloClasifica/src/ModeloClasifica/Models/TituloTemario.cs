/*
 * Named Texto entry under an optional SubtemaTemario, linked through the nullable
 * SubtemaTemarioID.
 */
namespace ModeloClasifica.Models
{
    public class TituloTemario
    {
        public int ID { get; set; }
        public string Nombre { get; set; }

        public int? SubtemaTemarioID { get; set; }
        public virtual SubtemaTemario SubtemaTemario { get; set; }

        public string Texto { get; set; }
    }
}
