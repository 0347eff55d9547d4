/*
 * Supplies NCM reports read straight from the database: the factory hands out a
 * ReporteNCMDBZaltano, whose methods each fetch a fresh data-access object from SqlFactoryDA and
 * pass their single argument through unchanged.
 */
using System.Collections.Generic;
using Privenex.CargaMasiva.Net.DAL;
using System.Windows.Forms;
using Privenex.CargaMasiva.Net.DAL.Entities;

namespace Privenex.Catalogos.Net.ReporteNCM
{
    /// <summary>
    /// Lets callers holding an IReporteNCMFactory get the database-backed report without knowing
    /// its concrete type.
    /// </summary>
    public class ReporteNCMDBZaltanoFactory : IReporteNCMFactory
    {
        public IReporteNCM Crear()
        {
            return new ReporteNCMDBZaltano();
        }
    }

    public class ReporteNCMDBZaltano : IReporteNCM
    {
        #region IReporteNCM Members

        public List<FilaReporteNCM> generarReporteNcm(string idCatalogo)
        {
            return SqlFactoryDA.getReporteNCMDA().CargarReporteNCM(idCatalogo);
        }

        public List<FilaReporteNCM> generarReporteNcmPorInterno(string interno)
        {
            return SqlFactoryDA.getReporteNCMDA().CargarReporteNCMPorInterno(interno);
        }

        public List<FilaReporteNCM> generarReporteNcmPorNCM(string ncm)
        {
            return SqlFactoryDA.getReporteNCMDA().CargarReporteNCMPorNcm(ncm);
        }

        /// <summary>
        /// Unlike the other three methods, this returns a DataTable rather than a list of rows.
        /// </summary>
        public System.Data.DataTable generarReporteInternosDondeFueUsadoNcm(string ncm)
        {
            return SqlFactoryDA.getReporteNCMDA().InternosConNcm(ncm);            
        }

        #endregion

        public ReporteNCMDBZaltano()
        { 
        }
    }

}
