/*
 * One access row with its ID, the norm's ID and name, and a date already held as text.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class AccesoNormaView
    {
        public int ID { get; set; }
        public int IDNorma { get; set; }
        public string Norma { get; set; }
        public string Fecha { get; set; }
    }
}
