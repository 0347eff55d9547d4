/*
 * Checks a cleaned tariff code by its length and, when it fits a known layout, asks the
 * tariff-position data layer whether it exists, returning the full form through ncmCompleto.
 */
using System;
using System.Linq;
using Privenex.CargaMasiva.Net.DAL.DA;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.CargaMasiva.Net.DAL;

namespace Privenex.CargaMasiva.Net.BO
{
    public class ValidacionNCM
    {
        /// <summary>
        /// The accepted layouts are 11 digits, 12 characters whose first 10 are digits, and dotted
        /// codes of 14 or 15 characters; any other length returns false. ncmCompleto may be set
        /// even when the result is false.
        /// </summary>
        public static bool  Validar(string ncm,ref string ncmCompleto)
        {
            PosicionArancelariaDA posicionArancelariaDA = SqlFactoryDA.getPosicionDA();
            int largoNcm = ncm.Length;
            string posicion;
            string letra;
            switch (largoNcm) { 
                case 11:
                    if (ncm.Any(c => !char.IsDigit(c)))
                        return false;

                    // Example: 12345678901 splits into position 1234.56.78 and letter part 901,
                    // and the data layer fills ncmCompleto.
                    posicion = ncm.Substring(0, 4) + "." + ncm.Substring(4, 2) + "." + ncm.Substring(6, 2);
                    letra = ncm.Substring(8, 3);
                   return posicionArancelariaDA.ValidarNcmYBuscarLetra(posicion, letra, ref ncmCompleto);

                case 12:
                    string anexoNCM = ncm.Substring(0, 10);

                    if (anexoNCM.Any(c => !char.IsDigit(c)))
                        return false;

                    // 123456789012 becomes 1234.56.78.9012, and its last two characters are not
                    // checked for digits.
                    ncmCompleto = ncm.Substring(0, 4) + "." + ncm.Substring(4, 2) + "." + ncm.Substring(6, 2) + "." + ncm.Substring(8, 4);
                    return posicionArancelariaDA.ExisteNcm(ncmCompleto);
                case 14:
                    if (ncm[4] != '.' || ncm[7] != '.' || ncm[10] != '.')
                        return false;
                    string ncmSinPuntos = ncm.Replace(".", "");
                    if (ncmSinPuntos.Any(c => !char.IsDigit(c)))
                        return false;

                    posicion = ncm.Substring(0, 10);
                    letra = ncm.Substring(11, 3);
                    return posicionArancelariaDA.ValidarNcmYBuscarLetra(posicion, letra, ref ncmCompleto);
                case 15:
                    if (ncm[4] != '.' || ncm[7] != '.' || ncm[10] != '.')
                        return false;
                    // 0000.00.00.0000
                    string ncmNumerico = ncm.Substring(0, 14).Replace(".", "");
                    // Only the first 14 characters are checked, so the last one need not be a
                    // digit. The input itself is returned as ncmCompleto.
                    if (ncmNumerico.Any(c => !char.IsDigit(c)))
                        return false;

                    ncmCompleto = ncm;
                    return posicionArancelariaDA.ExisteNcm(ncm);
                
                
            }
            return false;
        }

    }
}
