/*
 * Describes a container type: its volume, tare, maximum load weight and maximum gross weight,
 * interior width, length and height, and door width and height. Each of these is a number paired
 * with the ID of its unit, and three flags cover sealing, temperature and liquids. There is no
 * constructor or method, so every number and unit ID is 0 and every flag false until set.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Privenex.Clasifica.Modelo.Models.Containers
{
    public class Container
    {
        public int ID { get; set; }

        public string Nombre { get; set; }

        public float Volumen { get; set; }

        public int UnidadMedidaIDVolumen { get; set; }
        /// <summary>
        /// ForeignKey ties each unit ID to its own navigation, because nine navigations here target
        /// UnidadMedida and their ID names do not follow the Entity Framework convention. The
        /// non-nullable int makes each unit required.
        /// </summary>
        [ForeignKey("UnidadMedidaIDVolumen")]
        public virtual UnidadMedida UnidadMedidaVolumen { get; set; }

        public float Tara { get; set; }

        public int UnidadMedidaIDTara { get; set; }
        [ForeignKey("UnidadMedidaIDTara")]
        public virtual UnidadMedida UnidadMedidaTara { get; set; }

        public float PesoMaximoCarga { get; set; }

        public int UnidadMedidaIDPesoMaximoCarga { get; set; }
        [ForeignKey("UnidadMedidaIDPesoMaximoCarga")]
        public virtual UnidadMedida UnidadMedidaPesoMaximoCarga { get; set; }

        public float PesoBrutoMaximo { get; set; }

        public int UnidadMedidaIDPesoBrutoMaximo { get; set; }
        [ForeignKey("UnidadMedidaIDPesoBrutoMaximo")]
        public virtual UnidadMedida UnidadMedidaPesoBrutoMaximo { get; set; }

        public float AnchoInterior { get; set; }

        public int UnidadMedidaIDAnchoInterior { get; set; }
        [ForeignKey("UnidadMedidaIDAnchoInterior")]
        public virtual UnidadMedida UnidadMedidaAnchoInterior { get; set; }

        public float LargoInterior { get; set; }

        public int UnidadMedidaIDLargoInterior { get; set; }
        [ForeignKey("UnidadMedidaIDLargoInterior")]
        public virtual UnidadMedida UnidadMedidaLargoInterior { get; set; }

        public float AltoInterior { get; set; }

        public int UnidadMedidaIDAltoInterior { get; set; }
        [ForeignKey("UnidadMedidaIDAltoInterior")]
        public virtual UnidadMedida UnidadMedidaAltoInterior { get; set; }

        public float AnchoPuerta { get; set; }

        public int UnidadMedidaIDAnchoPuerta { get; set; }
        [ForeignKey("UnidadMedidaIDAnchoPuerta")]
        public virtual UnidadMedida UnidadMedidaAnchoPuerta { get; set; }

        public float AltoPuerta { get; set; }

        public int UnidadMedidaIDAltoPuerta { get; set; }
        [ForeignKey("UnidadMedidaIDAltoPuerta")]
        public virtual UnidadMedida UnidadMedidaAltoPuerta { get; set; }

        public bool Hermetico { get; set; }

        public bool Temperatura { get; set; }

        public bool Liquido { get; set; }

    }
}
