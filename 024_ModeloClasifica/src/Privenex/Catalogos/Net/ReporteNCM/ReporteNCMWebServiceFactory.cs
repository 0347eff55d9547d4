/*
 * Creates the web-service-backed report for callers that depend only on IReporteNCMFactory.
 */
using System.Windows.Forms;

namespace Privenex.Catalogos.Net.ReporteNCM
{
    public class ReporteNCMWebServiceFactory : IReporteNCMFactory
    {
        public IReporteNCM Crear()
        {
            return new ReporteNCMWebService();
        }
    }


}
