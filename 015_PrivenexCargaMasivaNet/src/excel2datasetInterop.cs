using System;
using System.IO;
using System.Data;
using System.Reflection;
using GenericParsing;
namespace Privenex.CargaMasiva.Net
{
    using Excel = Microsoft.Office.Interop.Excel;
   public class Excel2DataSetInterop : IExcel2DataSet
    {
        #region Miembros
        /// <summary>
        /// Se guarda el origen
        /// </summary>
        private string _Archivo;
        #endregion

        #region Constructores
        public Excel2DataSetInterop(string Archivo)
        {
            _Archivo = Archivo;
        }
        #endregion

        #region Metodos



        /// <summary>
        /// Determina el número de columnas existente
        /// </summary>
        /// <param name="hoja"></param>
        /// <param name="fila"></param>
        /// <returns></returns>
        private int UltimaColumnaEnFila(Excel.Worksheet hoja, int fila)
        {
            // This starts at the last column of the sheet and moves left like Ctrl+Left, landing
            // on the rightmost filled cell of the row.
            Excel.Range oRg = (Excel.Range)hoja.Cells[fila, hoja.Columns.Count];
            //Ctrl+Izq

            //le digo que me de la celda de la izquierda
            Excel.Range Izq = (Excel.Range)oRg.get_End(Excel.XlDirection.xlToLeft);
            //entonces, en la columna de la celda
            //donde estoy es la ultima de la pagina
            //obtenemos la columna en la que estamos
            return Izq.Column;
        }




        /// <summary>
        /// Interop
        /// Existe otra versión de ésta función que no requiere que tenga instalado Excel sino lee de forma directa 
        /// los archivos de excel (xls y xlsx)
        /// </summary>
        /// <returns></returns>
        public System.Data.DataSet getDataSet()
        {
            System.Object ObMiss = Type.Missing;
            Excel.Application MiApp = null;
            Excel.Workbook MiLibro;
            try
            {
                //Se crea un objeto Application
                MiApp = new Excel.ApplicationClass();
                //se indica que no se desean mostrar mensajes de alerta, 
                //como el que avisa de que la hoja ya existe
                //y la va a sobreescribir.
                MiApp.DisplayAlerts = false;

                MiLibro = MiApp.Workbooks.Open(_Archivo, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss, ObMiss);
                string tempFilename;

                    // GetTempFileName creates an empty file with a .tmp ending, and SaveAs writes
                    // the CSV over it.
                    tempFilename =  System.IO.Path.GetTempFileName();
                MiLibro.SaveAs(tempFilename, Excel.XlFileFormat.xlCSV,
                    ObMiss, ObMiss, ObMiss, ObMiss,
                    Excel.XlSaveAsAccessMode.xlExclusive,
                    ObMiss, ObMiss, ObMiss, ObMiss, ObMiss);



                // The workbook and the application are closed before parsing, so only the CSV file
                // on disk is read after this.
                MiApp.Workbooks.Close();
                MiApp.Quit();
                MiApp = null;
                
                              

                using (GenericParser parser = new GenericParser(tempFilename))
                {
                    // The delimiter has to match what the CSV export writes; with a different
                    // separator each line would come through as a single column.
                    parser.ColumnDelimiter = ';';
                    parser.FirstRowHasHeader = true;
                    parser.SkipEmptyRows = true;


                    //Transformar Parser a DataSet
                    DataSet ret = new DataSet();
                    DataTable dt = new DataTable();


                    // The first Read loads the header row together with the first data row, so the
                    // column names exist before any data is copied.
                    bool hayFila = parser.Read();
                    for (int i = 0; i < parser.ColumnCount; i++) // GetColumnName will throw an exception if
                        dt.Columns.Add(parser.GetColumnName(i)); // FirstRowHasHeader is False.  

                    while (hayFila)
                    {
                        DataRow dr = dt.NewRow();
                        // Rows with more fields than the header are cut down to the header width,
                        // and shorter rows leave the remaining cells empty.
                        for (int i = 0; i < Math.Min(dt.Columns.Count, parser.ColumnCount); i++)
                        {
                            dr[i] = parser[i];
                        }
                        dt.Rows.Add(dr);
                        hayFila = parser.Read();
                    }
                    // The whole workbook becomes a single table, because the CSV export holds only
                    // one sheet.
                    ret.Tables.Add(dt);
                    return ret;


                }

            }
            finally
            {
                //Cerrar excel 
                // When opening or saving threw, Excel has not been told to quit yet.
                if (MiApp != null) MiApp.Quit();
                System.GC.Collect();
                // Collecting and waiting for finalizers releases the COM references so the
                // spreadsheet process can exit; this runs even when opening or saving throws.
                System.GC.WaitForPendingFinalizers();
            }
        }

        #endregion
    }
}
