/*
 * One item with an int ID, a string VinculoID, Nombre, FechaAgregado as text and a Tipo label.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ElementoMaletin
    {
        public int ID { get; set; }
        public string VinculoID { get; set; }
        public string Nombre { get; set; }
        public string FechaAgregado { get; set; }
        public string Tipo { get; set; }
    }
}
