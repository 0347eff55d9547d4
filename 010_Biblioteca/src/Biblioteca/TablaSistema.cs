/*
 * Caches the Propiedad/Valor pairs of the TablaSistema table in a static dictionary. The static
 * constructor loads it the first time the type is used, and ActualizarLista reloads it. Instances
 * only carry one pair each and are never added to the cache.
 */
using System.Collections.Generic;

namespace Biblioteca
{
    public class TablaSistema
    {
        string propiedad;
        string valor;

        static Dictionary<string, string> listaPropiedades;

        static TablaSistema()
        {
            listaPropiedades = ConexionTemporalesUSR_SQL.CargarTablaSistema();
        }

        public TablaSistema(string propiedad, string valor)
        {
            this.propiedad = propiedad;
            this.valor = valor;
        }

        public string Propiedad { get => propiedad; set => propiedad = value; }
        public string Valor { get => valor; set => valor = value; }
        public static Dictionary<string, string> ListaPropiedades { get => listaPropiedades; set => listaPropiedades = value; }


        public static void ActualizarLista()
        {
            listaPropiedades = ConexionTemporalesUSR_SQL.CargarTablaSistema();
        }


    }
}
