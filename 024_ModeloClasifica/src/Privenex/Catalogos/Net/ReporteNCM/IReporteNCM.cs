/*
 * Declares the report operations on NCM codes: a report for a whole catalog, one for an internal
 * code, one for a single NCM, and a table of internal codes where an NCM was used.
 */
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

namespace Privenex.Catalogos.Net.ReporteNCM
{
    #region interface IReporteNCM
    public interface IReporteNCM
    {
        List<FilaReporteNCM> generarReporteNcm(string idCatalogo);
        List<FilaReporteNCM> generarReporteNcmPorInterno(string interno);
        List<FilaReporteNCM> generarReporteNcmPorNCM(string ncm);
        DataTable generarReporteInternosDondeFueUsadoNcm(string ncm);
    }
    #endregion
}
