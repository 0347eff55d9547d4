/*
 * Stores one loaded tariff-preference file as raw bytes with its load time and optional state.
 * Optional keys tie it to a NomenclaturaALADI, a Norma and two countries.
 */
namespace Privenex.Clasifica.Modelo.Models.Datos
{
    using System;

    public class ArchivoPreferenciasArancelarias
    {
        public int ID { get; set; }
        public DateTime FechaCarga { get; set; }
        public int? EstadoArchivoID { get; set; }
        public virtual EstadoArchivo EstadoArchivo { get; set; }
        public byte[] Contenido { get; set; }
        public int? NomenclaturaALADIID { get; set; }
        public virtual NomenclaturaALADI NomenclaturaALADI { get; set; }
        public int? NormaID { get; set; }
        public virtual Norma Norma { get; set; }
        /// <summary>
        /// PaisOtorgante and PaisBeneficiario both reference Pais, each through its own key, so the
        /// same country can fill either role.
        /// </summary>
        public int? PaisOtorganteID { get; set; }
        public virtual Pais PaisOtorgante { get; set; }
        public int? PaisBeneficiarioID { get; set; }
        public virtual Pais PaisBeneficiario { get; set; }
    }
}
