/*
 * Adds the report data object to the factory; each call returns a new one.
 */
using Privenex.CargaMasiva.Net.DAL.DA;

namespace Privenex.CargaMasiva.Net.DAL
{
    public static partial class SqlFactoryDA
    {
        public static ReporteNCMDA getReporteNCMDA() { return new ReporteNCMDA(); }
    }
}
