/*
 * Entity identifying a nomenclature only by a numeric Año. PosicionALADI rows point to it through
 * NomenclaturaID.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
    public class NomenclaturaALADI
    {
        public int ID { get; set; }
        public int Año { get; set; }
    }
}
