/*
 * Plain data holder pairing a numeric ID with a name and a title.
 */
namespace ModeloClasifica.Models
{
    public class RamoNCM
    {
        public int ID { get; set; }

        public string Nombre { get; set; }

        public string Titulo { get; set; }
    }
}
