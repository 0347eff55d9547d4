/*
 * Calendar entry with day, month and year stored as separate ints, name and description text, an
 * ObjetoID, a URL and a nested Tipo enum.
 */
namespace Privenex.Clasifica.Modelo.ViewModels.Intelligence.Calendario
{
    public class CalendarioView
    {
        public int Dia { get; set; }
        public int Mes { get; set; }
        public int Año { get; set; }
        public string Descripcion { get; set; }
        public string Nombre { get; set; }
        public TipoCalendario Tipo { get; set; }
        public int ObjetoID { get; set; }
        public string URL { get; set; }

        /// <summary>
        /// Members start at 1, so a default-constructed view has Tipo 0, which matches no member.
        /// </summary>
        public enum TipoCalendario
        {
            CostosImportacion = 1,
            CostosExportacion = 2
        }
    }
}
