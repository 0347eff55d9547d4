/*
 * Entity giving a numeric Valor for one TipoPreferencia on one PosicionALADI under one
 * AcuerdoPais, with free-text Observaciones. All three links use non-nullable keys, so each is
 * required.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;

namespace Privenex.Clasifica.Modelo.Models
{
    public class PreferenciaArancelaria
    {
        public int ID { get; set; }
        public int PosicionID { get; set; }
        public virtual PosicionALADI Posicion { get; set; }
        public int TipoPreferenciaID { get; set; }
        public virtual TipoPreferencia TipoPreferencia { get; set; }
        /// <summary>
        /// Valor is a double, so decimal fractions are stored as binary floating point.
        /// </summary>
        public double Valor { get; set; }
        public string Observaciones { get; set; }
        public int AcuerdoPaisID { get; set; }
        public virtual AcuerdoPais AcuerdoPais { get; set; }
    }
}
