/*
 * Static factory methods, each returning a new data-access object on every call, so two callers do
 * not share one object's connection.
 */
using Privenex.CargaMasiva.Net.DAL.DA;

namespace Privenex.CargaMasiva.Net.DAL
{
    /// <summary>Hands out the data-access objects; each connects to the CATALOGOS entity unless it is named otherwise.</summary>
    public static partial class SqlFactoryDA
    {
        public static catarticulosDA getcatarticulosDA() { return new catarticulosDA(); }

        public static catalogoDA getcatalogoDA() { return new catalogoDA(); }

        /// <summary>
        /// The only factory here that takes an entity: it sets Entidad on the new object before
        /// handing it out.
        /// </summary>
        public static mapeo_paisDA getmapeo_paisDA(string entity) { return new mapeo_paisDA { Entidad = entity }; }

        public static PosicionArancelariaDA getPosicionDA() { return new PosicionArancelariaDA(); }

        public static AdjuntosCatarticulosDA getAdjuntosCatarticulosDA() { return new AdjuntosCatarticulosDA(); }

        public static IdArticulo_AnexoDA getIdArticulo_AnexoDA() { return new IdArticulo_AnexoDA(); }

        public static Desripcion_AnexoDA getDesripcion_AnexoDA() { return new Desripcion_AnexoDA(); }
    }
}
