/*
 * Entity for a position code and its text within one NomenclaturaALADI. That link is required
 * because NomenclaturaID is a non-nullable int.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;

namespace Privenex.Clasifica.Modelo.Models
{
    public class PosicionALADI
    {
        public int ID { get; set; }
        public string Posicion { get; set; }
        public string Texto { get; set; }

        public int NomenclaturaID { get; set; }
        public virtual NomenclaturaALADI Nomenclatura { get; set; }
    }
}
