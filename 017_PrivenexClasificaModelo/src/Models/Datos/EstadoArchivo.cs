/*
 * Lookup row naming a file state. The Archivo types refer to it by an optional EstadoArchivoID.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    public class EstadoArchivo
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
