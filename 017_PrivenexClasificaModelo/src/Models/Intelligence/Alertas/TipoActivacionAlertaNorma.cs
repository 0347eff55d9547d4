/*
 * Lookup row naming an alert activation type. It is linked many-to-many with AlertaNorma through
 * the two collections. ToView copies only ID and Nombre and leaves the linked alerts out.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence.Alertas
{
    using System.Collections.Generic;
    using Privenex.Clasifica.Modelo.ViewModels.Intelligence.Alertas;

    public class TipoActivacionAlertaNorma
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public virtual ICollection<AlertaNorma> AlertasNorma { get; set; }

        public TipoActivacionAlertaNormaView ToView()
        {
            return new TipoActivacionAlertaNormaView
            {
                ID = this.ID,
                Nombre = this.Nombre
            };
        }
    }
}
