/*
 * Describes one kind of load to be packed: a box with width, height, length and weight, each
 * stored as a number plus the ID of its unit, together with how many units there are, how many can
 * be stacked, handling flags and a display colour. The two GetVolteada methods build turned copies
 * by swapping one pair of dimensions together with their units. Every other field, ID included,
 * stays the same, so a turned copy still refers to the same stored record. Neither method reads
 * PuedeVoltearse; each returns the turned copy whatever that flag holds.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models.Containers
{
    public class CargaContainer
    {
        public int ID { get; set; }

        public string Nombre { get; set; }

        public float Ancho { get; set; }

        public int UnidadMedidaIDAncho { get; set; }
        /// <summary>
        /// The attribute is needed because this ID's name does not follow the Entity Framework
        /// naming convention and four navigations point at UnidadMedida. It ties this ID to the
        /// width's unit alone, and the same pattern repeats for height, length and weight; the
        /// non-nullable int makes each unit required.
        /// </summary>
        [ForeignKey("UnidadMedidaIDAncho")]
        public virtual UnidadMedida UnidadMedidaAncho { get; set; }

        public float Alto { get; set; }

        public int UnidadMedidaIDAlto { get; set; }
        [ForeignKey("UnidadMedidaIDAlto")]
        public virtual UnidadMedida UnidadMedidaAlto { get; set; }

        public float Largo { get; set; }

        public int UnidadMedidaIDLargo { get; set; }
        [ForeignKey("UnidadMedidaIDLargo")]
        public virtual UnidadMedida UnidadMedidaLargo { get; set; }

        public float Peso { get; set; }

        public int UnidadMedidaIDPeso { get; set; }
        [ForeignKey("UnidadMedidaIDPeso")]
        public virtual UnidadMedida UnidadMedidaPeso { get; set; }

        public int CantidadMaximoUnidadesApiladas { get; set; }

        public int Cantidad { get; set; }

        public bool RequiereHermetico { get; set; }

        public bool RequiereTemperatura { get; set; }

        public bool Liquido { get; set; }

        public string Color { get; set; }

        //Ancho y Largo
        public bool PuedeVoltearse { get; set; }

        /// <summary>
        /// The four flags start false, which is also the bool default; Nombre and Color stay null
        /// and every number stays 0 until set.
        /// </summary>
        public CargaContainer()
        {
            RequiereHermetico = false;
            RequiereTemperatura = false;
            Liquido = false;
            PuedeVoltearse = false;
        }

        /// <summary>
        /// Turns the box about its width axis: height and length trade places along with their unit
        /// IDs and unit objects. Example: Ancho 2, Alto 3, Largo 5 gives Ancho 2, Alto 5, Largo 3.
        /// </summary>
        public CargaContainer GetVolteada1()
        {
            CargaContainer CargaContainer = new CargaContainer()
            {
                ID = ID,

                Nombre = Nombre,

                Ancho = Ancho,

                UnidadMedidaIDAncho = UnidadMedidaIDAncho,
                UnidadMedidaAncho = UnidadMedidaAncho,

                Alto = Largo,

                UnidadMedidaIDAlto = UnidadMedidaIDLargo,
                UnidadMedidaAlto = UnidadMedidaLargo,

                Largo = Alto,

                UnidadMedidaIDLargo = UnidadMedidaIDAlto,
                UnidadMedidaLargo = UnidadMedidaAlto,

                Peso = Peso,

                UnidadMedidaIDPeso = UnidadMedidaIDPeso,
                UnidadMedidaPeso = UnidadMedidaPeso,

                CantidadMaximoUnidadesApiladas = CantidadMaximoUnidadesApiladas,

                Cantidad = Cantidad,

                RequiereHermetico = RequiereHermetico,

                RequiereTemperatura = RequiereTemperatura,

                Liquido = Liquido,

                Color = Color,

                PuedeVoltearse = PuedeVoltearse
            };

            return CargaContainer;
        }

        /// <summary>
        /// Turns the box about its length axis: width and height trade places with their units, and
        /// Largo is kept. Example: Ancho 2, Alto 3, Largo 5 gives Ancho 3, Alto 2, Largo 5.
        /// Applying either method twice gives back the original dimensions.
        /// </summary>
        public CargaContainer GetVolteada2()
        {
            CargaContainer CargaContainer = new CargaContainer()
            {
                ID = ID,

                Nombre = Nombre,

                Ancho = Alto,

                UnidadMedidaIDAncho = UnidadMedidaIDAlto,
                UnidadMedidaAncho = UnidadMedidaAlto,

                Alto = Ancho,

                UnidadMedidaIDAlto = UnidadMedidaIDAncho,
                UnidadMedidaAlto = UnidadMedidaAncho,

                Largo = Largo,

                UnidadMedidaIDLargo = UnidadMedidaIDLargo,
                UnidadMedidaLargo = UnidadMedidaLargo,

                Peso = Peso,

                UnidadMedidaIDPeso = UnidadMedidaIDPeso,
                UnidadMedidaPeso = UnidadMedidaPeso,

                CantidadMaximoUnidadesApiladas = CantidadMaximoUnidadesApiladas,

                Cantidad = Cantidad,

                RequiereHermetico = RequiereHermetico,

                RequiereTemperatura = RequiereTemperatura,

                Liquido = Liquido,

                Color = Color,

                PuedeVoltearse = PuedeVoltearse
            };

            return CargaContainer;
        }
    }
}
