/*
 * Declares a factory that returns an IReporteNCM implementation, so callers don't pick one
 * themselves.
 */
using Privenex.Catalogos.Net.ReporteNCM;
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;

namespace Privenex.Catalogos.Net.ReporteNCM
{
    #region Interface IReporteNCMFactory
    public interface IReporteNCMFactory
    {
        IReporteNCM Crear();
    }
    #endregion
}
