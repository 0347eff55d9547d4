/*
 * Places one load at integer coordinates inside a container, with x running along the load's
 * Ancho, y along its Alto and z along its Largo, and answers geometric questions about that
 * placement. The GetUbicacion methods compute where a neighbouring load goes to the right, in
 * front or on top. The GetArista methods build the eight corners of the box, and Toca and
 * SeSuperponen use those corners and the box extents to decide whether two placements collide. Six
 * in-memory lists record neighbours per face; every geometric method reads CargaContainer, so it
 * must be set first.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models.Containers
{
    public class CargaResultado
    {
        public int ID { get; set; }

        public int CargaContainerID { get; set; }
        /// <summary>
        /// Unlike ContainerResultado this navigation is not virtual, so Entity Framework cannot
        /// lazy-load it; it has to be loaded or assigned before any geometry method runs.
        /// </summary>
        public CargaContainer CargaContainer { get; set; }

        /// <summary>
        /// Grid position of the box corner with the smallest x, y and z; the box extends from here
        /// in the positive direction on each axis.
        /// </summary>
        public int x { get; set; }
        public int y { get; set; }
        public int z { get; set; }

        public int ContainerResultadoID { get; set; }
        public virtual ContainerResultado ContainerResultado { get; set; }

        /// <summary>
        /// NotMapped keeps these face lists and flags out of the database, so a record loaded from
        /// storage has whatever the constructor sets: empty lists and false.
        /// </summary>
        [NotMapped]
        public virtual ICollection<CargaResultado> CaraAtras { get; set; }

        [NotMapped]
        public virtual ICollection<CargaResultado> CaraAdelante { get; set; }

        [NotMapped]
        public virtual ICollection<CargaResultado> CaraDerecha { get; set; }

        [NotMapped]
        public virtual ICollection<CargaResultado> CaraIzquierda { get; set; }

        [NotMapped]
        public virtual ICollection<CargaResultado> CaraAbajo { get; set; }

        [NotMapped]
        public virtual ICollection<CargaResultado> CaraArriba { get; set; }

        [NotMapped]
        public bool CaraAtrasCompleta { get; set; }

        [NotMapped]
        public bool CaraAdelanteCompleta { get; set; }

        [NotMapped]
        public bool CaraDerechaCompleta { get; set; }

        [NotMapped]
        public bool CaraIzquierdaCompleta { get; set; }

        [NotMapped]
        public bool CaraAbajoCompleta { get; set; }

        [NotMapped]
        public bool CaraArribaCompleta { get; set; }

        /// <summary>
        /// The face lists start empty rather than null, so the TieneLugar methods can call
        /// FirstOrDefault without a null check.
        /// </summary>
        public CargaResultado()
        {
            CaraAtras = new List<CargaResultado>();
            CaraAdelante = new List<CargaResultado>();
            CaraDerecha = new List<CargaResultado>();
            CaraIzquierda = new List<CargaResultado>();
            CaraAbajo = new List<CargaResultado>();
            CaraArriba = new List<CargaResultado>();
        }

        /// <summary>
        /// Returns the first load listed on the right face, or null when that list is empty; the
        /// five methods below do the same for their own faces.
        /// </summary>
        public CargaResultado TieneLugarDerecha()
        {
            return CaraDerecha.FirstOrDefault();
        }

        public CargaResultado TieneLugarIzquierda()
        {
            return CaraIzquierda.FirstOrDefault();
        }

        public CargaResultado TieneLugarAdelante()
        {
            return CaraAdelante.FirstOrDefault();
        }

        public CargaResultado TieneLugarAtras()
        {
            return CaraAtras.FirstOrDefault();
        }

        public CargaResultado TieneLugarArriba()
        {
            return CaraArriba.FirstOrDefault();
        }

        public CargaResultado TieneLugarAbajo()
        {
            return CaraAbajo.FirstOrDefault();
        }

        /// <summary>
        /// Writes the new position into the given object and returns that same object, so the
        /// argument is changed in place; only this load's width is read, never the argument's own
        /// CargaContainer.
        /// </summary>
        public CargaResultado GetUbicacionDerecha(CargaResultado CargaResultado)
        {
            CargaResultado.y = y;
            // A fractional dimension is rounded up, so 2.5 takes 3 units.
            CargaResultado.x = x + (int)System.Math.Ceiling(CargaContainer.Ancho) + 1;
            CargaResultado.z = z;
            return CargaResultado;
        }

        /// <summary>
        /// Same pattern along z using Largo. Example: z 10 and Largo 4 give 10 + 4 + 1 = 15. The
        /// extra 1 matters because SeSuperponen counts shared bounds as overlap: a box placed at z
        /// 14 would start on this box's end plane and be reported as overlapping.
        /// </summary>
        public CargaResultado GetUbicacionAdelante(CargaResultado CargaResultado)
        {
            CargaResultado.y = y;
            CargaResultado.x = x;
            CargaResultado.z = z + (int)System.Math.Ceiling(CargaContainer.Largo) + 1;
            return CargaResultado;
        }

        /// <summary>
        /// Stacks along y using Alto, with the same rounding and one-unit gap.
        /// </summary>
        public CargaResultado GetUbicacionArriba(CargaResultado CargaResultado)
        {
            CargaResultado.y = y + (int)System.Math.Ceiling(CargaContainer.Alto) + 1;
            CargaResultado.x = x;
            CargaResultado.z = z;
            return CargaResultado;
        }

        /// <summary>
        /// A corner point of a placed box, in the same integer coordinates as the load.
        /// </summary>
        public class AristaCarga
        {
            public int x { get; set; }
            public int y { get; set; }
            public int z { get; set; }
        }

        /// <summary>
        /// Corners 1 to 4 lie on the bottom face at height y: 1 at the origin, 2 one rounded width
        /// along x, 3 one rounded length along z, and 4 at both. Example: origin (0,0,0), Ancho
        /// 2.5, Largo 4 gives (0,0,0), (3,0,0), (0,0,4), (3,0,4).
        /// </summary>
        public AristaCarga GetAristaInferior1()
        {
            return new AristaCarga()
            {
                x = x,
                y = y,
                z = z
            };
        }

        public AristaCarga GetAristaInferior2()
        {
            return new AristaCarga()
            {
                x = x + (int)System.Math.Ceiling(CargaContainer.Ancho),
                y = y,
                z = z
            };
        }

        public AristaCarga GetAristaInferior3()
        {
            return new AristaCarga()
            {
                x = x,
                y = y,
                z = z + (int)System.Math.Ceiling(CargaContainer.Largo)
            };
        }

        public AristaCarga GetAristaInferior4()
        {
            return new AristaCarga()
            {
                x = x + (int)System.Math.Ceiling(CargaContainer.Ancho),
                y = y,
                z = z + (int)System.Math.Ceiling(CargaContainer.Largo)
            };
        }

        /// <summary>
        /// The top corners repeat the bottom pattern raised by the rounded Alto, so corner n here
        /// sits directly above bottom corner n.
        /// </summary>
        public AristaCarga GetAristaSuperior1()
        {
            return new AristaCarga()
            {
                x = x,
                y = y + (int)System.Math.Ceiling(CargaContainer.Alto),
                z = z
            };
        }

        public AristaCarga GetAristaSuperior2()
        {
            return new AristaCarga()
            {
                x = x + (int)System.Math.Ceiling(CargaContainer.Ancho),
                y = y + (int)System.Math.Ceiling(CargaContainer.Alto),
                z = z
            };
        }

        public AristaCarga GetAristaSuperior3()
        {
            return new AristaCarga()
            {
                x = x,
                y = y + (int)System.Math.Ceiling(CargaContainer.Alto),
                z = z + (int)System.Math.Ceiling(CargaContainer.Largo)
            };
        }

        public AristaCarga GetAristaSuperior4()
        {
            return new AristaCarga()
            {
                x = x + (int)System.Math.Ceiling(CargaContainer.Ancho),
                y = y + (int)System.Math.Ceiling(CargaContainer.Alto),
                z = z + (int)System.Math.Ceiling(CargaContainer.Largo)
            };
        }

        /// <summary>
        /// The loads count as overlapping when their boxes share any point, bounds included. The
        /// corner checks, in both directions, find a box inside or over a corner of the other; the
        /// last check finds the boxes that cross, and alone would give the same answer.
        /// </summary>
        public bool SeSuperponen(CargaResultado Carga)
        {
            if (Toca(Carga, GetAristaInferior1()))
                return true;
            if (Toca(Carga, GetAristaInferior2()))
                return true;
            if (Toca(Carga, GetAristaInferior3()))
                return true;
            if (Toca(Carga, GetAristaInferior4()))
                return true;
            if (Toca(Carga, GetAristaSuperior1()))
                return true;
            if (Toca(Carga, GetAristaSuperior2()))
                return true;
            if (Toca(Carga, GetAristaSuperior3()))
                return true;
            if (Toca(Carga, GetAristaSuperior4()))
                return true;

            if (Toca(this, Carga.GetAristaInferior1()))
                return true;
            if (Toca(this, Carga.GetAristaInferior2()))
                return true;
            if (Toca(this, Carga.GetAristaInferior3()))
                return true;
            if (Toca(this, Carga.GetAristaInferior4()))
                return true;
            if (Toca(this, Carga.GetAristaSuperior1()) )
                return true;
            if (Toca(this, Carga.GetAristaSuperior2()))
                return true;
            if (Toca(this, Carga.GetAristaSuperior3()))
                return true;
            if (Toca(this, Carga.GetAristaSuperior4()))
                return true;

            // Boxes can cross without any corner of either lying inside the other.
            if (x <= Carga.x + Carga.CargaContainer.Ancho && Carga.x <= x + CargaContainer.Ancho
                && y <= Carga.y + Carga.CargaContainer.Alto && Carga.y <= y + CargaContainer.Alto
                && z <= Carga.z + Carga.CargaContainer.Largo && Carga.z <= z + CargaContainer.Largo)
                return true;

            return false;
        }

        /// <summary>
        /// Tests whether a point lies inside Carga's box with every bound inclusive, so a point on
        /// a face, edge or corner counts. The extents use the raw float dimensions, not the rounded
        /// ones. Example: Carga at (0,0,0) with Ancho 2, Alto 3, Largo 4 and point (2,3,0) gives
        /// true. Nothing is read from this instance, only from the arguments.
        /// </summary>
        public bool Toca(CargaResultado Carga, AristaCarga Arista)
        {
            if (Arista.x >= Carga.x && Arista.x <= Carga.x + Carga.CargaContainer.Ancho
                && Arista.y >= Carga.y && Arista.y <= Carga.y + Carga.CargaContainer.Alto
                && Arista.z >= Carga.z && Arista.z <= Carga.z + Carga.CargaContainer.Largo)
                return true;
            return false;
        }
    }
}
