/*
 * Pairs a year and a month with a Cargado flag, and turns the month number into its Spanish name.
 */
using System;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class AñoMesCargado
    {
        public int Año { get; set; }
        public int Mes { get; set; }
        public bool Cargado { get; set; }

        /// <summary>
        /// Compares Mes against 1 to 12 in turn; for example, Mes = 3 gives "Marzo", while any
        /// other value, such as 0 or 13, gives an empty string.
        /// </summary>
        public String getNombreMes() {
            if (this.Mes == 1) { return "Enero"; }
            if (this.Mes == 2) { return "Febrero"; }
            if (this.Mes == 3) { return "Marzo"; }
            if (this.Mes == 4) { return "Abril"; }
            if (this.Mes == 5) { return "Mayo"; }
            if (this.Mes == 6) { return "Junio"; }
            if (this.Mes == 7) { return "Julio"; }
            if (this.Mes == 8) { return "Agosto"; }
            if (this.Mes == 9) { return "Septiembre"; }
            if (this.Mes == 10) { return "Octubre"; }
            if (this.Mes == 11) { return "Noviembre"; }
            if (this.Mes == 12) { return "Diciembre"; }
            return "";
        }

    }
}
