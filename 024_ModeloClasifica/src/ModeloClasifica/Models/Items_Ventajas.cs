/*
 * Records one Ventaja for a Despacho item. GetView builds a view that carries only Ventaja and
 * Fecha, without the ID, Despacho or Item keys.
 */
namespace ModeloClasifica.Models
{
    public class Items_Ventajas
    {
        public int ID { get; set; }
        public string Despacho { get; set; }
        public int Item { get; set; }
        public string Ventaja { get; set; }
        public string Fecha { get; set; }

        public ViewModels.Items_VentajasView GetView()
        {
            ViewModels.Items_VentajasView ivview = new ViewModels.Items_VentajasView()
            {
                Ventaja = this.Ventaja,
                Fecha = this.Fecha
            };

            return ivview;
        }
    }
}
