/*
 * Link row that joins one GrupoPaises and one Pais through the required int ids GrupoID and
 * PaisID.
 */
namespace ModeloClasifica.Models
{
    public class PaisGrupoValorCriterio
    {
        public int ID { get; set; }
        public int GrupoID { get; set; }
        public virtual GrupoPaises Grupo { get; set; }

        public int PaisID { get; set; }
        public virtual Pais Pais { get; set; }
    }
}
