/*
 * Packs cargo items into one container one call at a time, giving each a corner position x, y, z
 * measured from the origin where the first item sits. AgregarCarga checks the running weight
 * against Container.PesoMaximoCarga. It then walks the placed items for a free slot: right of the
 * current item, then in front of the row's first item, then on top of the level's first item.
 * PrimeroFila and PrimeroNivel carry those anchors between calls, and the last entry of Cargas
 * decides where the search resumes. EntraCarga accepts a position only inside the interior, clear
 * of placed items, and resting on the floor or on another item.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Linq;


namespace Privenex.Clasifica.Modelo.Models.Containers
{
    public class ContainerResultado
    {
        public int ID { get; set; }

        public int ContainerID { get; set; }

        public virtual Container Container { get; set; }

        public virtual ICollection<CargaResultado> Cargas { get; set; }

        public int ResultadoCalculoContainerID { get; set; }

        public virtual ResultadoCalculoContainer ResultadoCalculoContainer { get; set; }

        [NotMapped]
        public Boolean FinFila { get; set; }

        [NotMapped]
        public Boolean FinNivel { get; set; }

        /// <summary>
        /// Row and level anchors used only by AgregarCarga; NotMapped keeps them out of the
        /// database, so they exist only while this object stays in memory.
        /// </summary>
        [NotMapped]
        public CargaResultado PrimeroFila { get; set; }

        [NotMapped]
        public CargaResultado PrimeroNivel { get; set; }



        /// <summary>
        /// Cargas starts empty so AgregarCarga can read Count and Last before any item is added.
        /// </summary>
        public ContainerResultado()
        {
            Cargas = new List<CargaResultado>();
        }

        public Boolean SoportaPeso(CargaContainer Carga)
        {
            // The total may reach the limit exactly: with 300 and 400 placed, a 250 item against a
            // limit of 1000 gives 950 and passes. An empty container sums to zero.
            if (Cargas.Select(C => C.CargaContainer.Peso).Sum() + Carga.Peso <= Container.PesoMaximoCarga)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// The two flags let a caller tell a weight rejection (SoportaPeso false) from a space
        /// rejection (SoportaPeso true, Agregada false).
        /// </summary>
        public ResultadoAgregarCarga AgregarCarga(CargaContainer Carga)
        {
            ResultadoAgregarCarga Resultado = new ResultadoAgregarCarga();
            if (SoportaPeso(Carga))
            {
                Resultado.SoportaPeso = true;

                CargaResultado NuevaCargaResultado = new CargaResultado();
                NuevaCargaResultado.CargaContainer = Carga;
                NuevaCargaResultado.x = 0;
                NuevaCargaResultado.y = 0;
                NuevaCargaResultado.z = 0;

                CargaResultado UltimaAgregada = null;
                CargaResultado Posible = null;
                Boolean Iniciar = false;
                Boolean EsDerecha = false;
                Boolean EsAdelante = false;
                TipoUbicacion TipoUbicaciones = TipoUbicacion.Derecha;

                // The first item sits at the origin without a fit test and becomes both the row
                // anchor and the level anchor.
                if (Cargas.Count == 0)
                {
                    Cargas.Add(NuevaCargaResultado);
                    PrimeroFila = NuevaCargaResultado;
                    PrimeroNivel = NuevaCargaResultado;

                    Resultado.Agregada = true;
                    return Resultado;
                }

                // A different CargaContainer ID restarts the walk from the first placed item and
                // resets both anchors. Consecutive items with the same ID continue from the last
                // item.
                if (Cargas.Last().CargaContainer.ID != NuevaCargaResultado.CargaContainer.ID)
                {
                    UltimaAgregada = Cargas.FirstOrDefault();
                    PrimeroNivel = UltimaAgregada;
                    PrimeroFila = UltimaAgregada;
                }
                else
                {
                    UltimaAgregada = Cargas.Last();
                }



                // Iniciar is never set, so the loop ends only through a return inside it.
                do
                {

                    // The flags pick the direction: with neither set it tries right of
                    // UltimaAgregada; with EsDerecha it tries in front of the row anchor; with
                    // EsAdelante it tries on top of the level anchor and clears both flags, so the
                    // next pass starts rightward again.
                    if (EsAdelante == false && EsDerecha == false)
                    {
                        Posible = UltimaAgregada.TieneLugarDerecha();
                        TipoUbicaciones = TipoUbicacion.Derecha;
                    }
                    else if (EsAdelante == false)
                    {
                        // When the result is null the front face is free, and the slot is computed
                        // from UltimaAgregada, which still holds the old row anchor from the
                        // failed right attempt.
                        Posible = PrimeroFila.TieneLugarAdelante();
                        PrimeroFila = Posible;

                        EsDerecha = false;

                        TipoUbicaciones = TipoUbicacion.Adelante;
                    }
                    else
                    {
                        // The level anchor moves only when an item already sits above; the row
                        // anchor always drops back to it.
                        Posible = PrimeroNivel.TieneLugarArriba();
                        if (Posible != null) { PrimeroNivel = Posible; }
                        PrimeroFila = PrimeroNivel;

                        EsDerecha = false;
                        EsAdelante = false;

                        TipoUbicaciones = TipoUbicacion.Arriba;
                    }

                    // Null means the chosen face is free; the GetUbicacion methods return the item
                    // with coordinates set beside that face.
                    if (Posible == null)
                    {
                        if (TipoUbicaciones == TipoUbicacion.Derecha)
                        {
                            NuevaCargaResultado = UltimaAgregada.GetUbicacionDerecha(NuevaCargaResultado);
                        }
                        else if (TipoUbicaciones == TipoUbicacion.Adelante)
                        {
                            NuevaCargaResultado = UltimaAgregada.GetUbicacionAdelante(NuevaCargaResultado);
                        }
                        else if (TipoUbicaciones == TipoUbicacion.Arriba)
                        {
                            NuevaCargaResultado = UltimaAgregada.GetUbicacionArriba(NuevaCargaResultado);
                        }



                        // A fitting item is linked to the face it touches. A front placement
                        // starts a new row, and a top placement starts a new level and row.
                        if (EntraCarga(NuevaCargaResultado, true))
                        {
                            if (TipoUbicaciones == TipoUbicacion.Derecha)
                            {
                                UltimaAgregada.CaraDerecha.Add(NuevaCargaResultado);
                            }
                            else if (TipoUbicaciones == TipoUbicacion.Adelante)
                            {
                                UltimaAgregada.CaraAdelante.Add(NuevaCargaResultado);
                                PrimeroFila = NuevaCargaResultado;
                            }
                            else if (TipoUbicaciones == TipoUbicacion.Arriba)
                            {
                                UltimaAgregada.CaraArriba.Add(NuevaCargaResultado);

                                PrimeroNivel = NuevaCargaResultado;
                                PrimeroFila = NuevaCargaResultado;
                            }

                            Cargas.Add(NuevaCargaResultado);

                            Resultado.Agregada = true;
                            return Resultado;

                        }
                        else
                        {
                            // On a miss the search turns: a full row moves to the front of the row
                            // anchor, and a full depth moves up from the level anchor.
                            if (TipoUbicaciones == TipoUbicacion.Derecha)
                            {
                                EsDerecha = true;
                                UltimaAgregada = PrimeroFila;
                            }
                            else if (TipoUbicaciones == TipoUbicacion.Adelante)
                            {
                                EsAdelante = true;
                                UltimaAgregada = PrimeroNivel;
                            }
                            else if (TipoUbicaciones == TipoUbicacion.Arriba)
                            {
                                // If the item does not fit on top either, every item with a free
                                // top is tried, again with the overlap check.
                                Resultado.Agregada = false;
                                foreach (CargaResultado CarEnc in Cargas)
                                {
                                    if (CarEnc.TieneLugarArriba() == null)
                                    {
                                        CarEnc.GetUbicacionArriba(NuevaCargaResultado);

                                        if (EntraCarga(NuevaCargaResultado, true))
                                        {
                                            CarEnc.CaraArriba.Add(NuevaCargaResultado);
                                            Cargas.Add(NuevaCargaResultado);
                                            Resultado.Agregada = true;
                                            return Resultado;
                                        }
                                    }
                                }
                                // When no candidate fits, Agregada is false while SoportaPeso
                                // stays true.
                                return Resultado;
                            }
                        }
                    }
                    else
                    {
                        // An occupied face hands over its neighbour, and the next pass runs the
                        // same direction logic from it.
                        UltimaAgregada = Posible;
                    }
                } while (Iniciar == false);

                Resultado.Agregada = false;
                return Resultado;
            }
            else
            {
                Resultado.SoportaPeso = false;
                Resultado.Agregada = false;
                return Resultado;
            }
        }

        /// <summary>
        /// Each axis adds the item's size to its coordinate: x with Ancho, z with Largo, y with
        /// Alto. Touching the wall passes, so x 200 plus Ancho 35 fits an AnchoInterior of 235.
        /// </summary>
        public Boolean EntraCargaContainerAncho(CargaResultado Carga)
        {
            if ((Carga.x + Carga.CargaContainer.Ancho) > (Container.AnchoInterior)) { return false; }
            return true;
        }

        public Boolean EntraCargaContainerLargo(CargaResultado Carga)
        {
            if ((Carga.z + Carga.CargaContainer.Largo) > (Container.LargoInterior)) { return false; }
            return true;
        }

        public Boolean EntraCargaContainerAlto(CargaResultado Carga)
        {
            if ((Carga.y + Carga.CargaContainer.Alto) > (Container.AltoInterior)) { return false; }
            return true;
        }

        public Boolean EntraCarga(CargaResultado Carga, Boolean ChequearSuperposicion)
        {
            if (EntraCargaContainerAlto(Carga) && EntraCargaContainerAncho(Carga) && EntraCargaContainerLargo(Carga))
            {
                //si no se superpone con nada
                CargaResultado CarTmp;
                if (ChequearSuperposicion) { CarTmp = Cargas.Where(C => Carga.SeSuperponen(C) == true).FirstOrDefault(); } else { CarTmp = null; }
                if (CarTmp == null)
                {
                    if (Carga.y == 0)
                    {
                        return true;
                    }
                    else
                    {
                        // Support test: the item is lowered by 2 and checked against every placed
                        // item even when ChequearSuperposicion is false. Touching something below
                        // means it rests on it; at y 120 the test runs at 118, and y is restored
                        // before the result is returned.
                        Carga.y = Carga.y - 2;
                        CarTmp = Cargas.Where(C => Carga.SeSuperponen(C) == true).FirstOrDefault();
                        Carga.y = Carga.y + 2;
                        if (CarTmp == null) { return false; } else { return true; }
                    }

                }
                return false;
            }
            return false;
        }
    }
}
