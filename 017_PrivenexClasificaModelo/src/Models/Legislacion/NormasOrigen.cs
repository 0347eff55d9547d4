/*
 * Holds the HTML text of one origin rule set, tied to one Norma and owning its certificates.
 * ToView builds a NormasOrigenView from the ID and text, then adds each certificate's own view.
 */
using Privenex.Clasifica.Modelo.ViewModels.Legislacion;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models.Legislacion
{
    public class NormasOrigen
    {
        public NormasOrigen()
        {
            // Starting with an empty list lets ToView and callers add certificates without a null
            // check on new instances.
            CertificadosOrigen = new List<CertificadoOrigen>();
        }

        public int ID { get; set; }

        [DataType(DataType.Html)]
        public string Texto { get; set; }

        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public virtual ICollection<CertificadoOrigen> CertificadosOrigen { get; set; }

        public NormasOrigenView ToView()
        {
            NormasOrigenView Result = new NormasOrigenView();
            Result.ID = this.ID;
            Result.Texto = Texto;
            // This guard covers a collection set to null after construction; an empty collection
            // simply adds nothing.
            if (CertificadosOrigen != null)
            {
                Result.CertificadosOrigen.AddRange(CertificadosOrigen.Select(C => C.ToView()));
            }
            return Result;
        }
    }
}
