/*
 * Same shape as PaisGrupoValorCriterio: a link row with a required GrupoID and PaisID and their
 * navigation properties.
 */
namespace ModeloClasifica.Models
{
    public class PaisGrupoValorReferencia
    {
        public int ID { get; set; }
        public int GrupoID { get; set; }
        public virtual GrupoPaises Grupo { get; set; }

        public int PaisID { get; set; }
        public virtual Pais Pais { get; set; }
    }
}
