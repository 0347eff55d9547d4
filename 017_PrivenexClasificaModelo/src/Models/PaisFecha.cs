/*
 * Two link records with identical fields, each tying one Pais to one GrupoPaises through an
 * integer key and a matching navigation property. They are kept as separate types, so the two sets
 * of links are not interchangeable.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    public class PaisGrupoValorCriterio
    {
        public int ID { get; set; }

        public int GrupoID { get; set; }
        public virtual GrupoPaises Grupo { get; set; }
        
        public int PaisID { get; set; }
        public virtual Pais Pais { get; set; }
        
    }
    public class PaisGrupoValorReferencia
    {
        public int ID { get; set; }

        public int GrupoID { get; set; }
        public virtual GrupoPaises Grupo { get; set; }
        
        public int PaisID { get; set; }
        public virtual Pais Pais { get; set; }
        
    }
}
