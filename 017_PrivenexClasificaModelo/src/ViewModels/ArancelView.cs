/*
 * One named entry with a float Valor plus Descripcion, Unidad, Ambito and Tipo text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ArancelView
    {
        public float Valor { get; set; }
        public string Nombre { get; set; }
        public string Descripcion { get; set; }
        public string Unidad { get; set; }
        public string Ambito { get; set; }
        public string Tipo { get; set; }
    }
}
