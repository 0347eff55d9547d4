/*
 * Nomenclature section with a number, title, HTML legal note and its chapters, which start as an
 * empty list. ToView copies the note and title and turns the number into text.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
    public class SeccionNCM
    {
        public int ID { get; set; }
        public int Numero { get; set; }
        [Display(Name = "Seccion")]
        public string Titulo { get; set; }
        [DataType(DataType.Html)]
        public string NotaLegal { get; set; }
        public virtual ICollection<CapituloNCM> Capitulos { get; set; }

        public SeccionNCM()
        {
            Capitulos = new List<CapituloNCM>();
        }

        public SeccionView ToView()
        {
            SeccionView S = new SeccionView();
            S.NotaLegal = NotaLegal;
            // The view holds the number as text, so 16 becomes "16".
            S.Numero = Numero.ToString();
            S.Titulo = Titulo;
            return S;
        }
    }
}
