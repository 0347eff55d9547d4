/*
 * Named status record that the file records point to through EstadoArchivoID.
 */
namespace ModeloClasifica.Models.Datos
{
    public class EstadoArchivo
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
    }
}
