/*
 * Opens an .xls or .xlsx file read-only and loads it into a DataSet. The binary or Open XML reader
 * is chosen from the path's last four characters, and the first row is treated as column names.
 */
using System;
using System.IO;
using System.Data;
using Excel;

namespace Privenex.CargaMasiva.Net
{
    public class Excel2DataSet : IExcel2DataSet
    {
        #region Miembros
        /// <summary>
        /// Se guarda el origen
        /// </summary>
        private string _Archivo;
        #endregion

        #region Constructores
        public Excel2DataSet(string pArchivo)
        {
            _Archivo = pArchivo;    
        }
        #endregion

        #region Metodos
        public System.Data.DataSet getDataSet()
        {
            if (_Archivo == "")
                return null;

            FileStream stream = File.Open(_Archivo, FileMode.Open, FileAccess.Read);

            IExcelDataReader excelReader;
            // Only the final four characters are compared: "a.xls" matches ".xls" and "a.xlsx"
            // matches "xlsx". A path shorter than four characters makes Substring throw.
            if (_Archivo.Substring(_Archivo.Length - 4).ToLower() == ".xls")
            {
                excelReader = ExcelReaderFactory.CreateBinaryReader(stream);
            }
            else if (_Archivo.Substring(_Archivo.Length - 4).ToLower() == "xlsx")
            {
                excelReader = ExcelReaderFactory.CreateOpenXmlReader(stream);
            }
            else
            {
                throw new System.Exception("Extención o Formato desconocido");
            }
            // This is set before AsDataSet, so the first row becomes headers rather than data.
            excelReader.IsFirstRowAsColumnNames = true;
            
            System.Data.DataSet result = excelReader.AsDataSet();
            excelReader.Close();
            // A null result raises the same exception as an unknown extension.
            if (result == null)
            {
                throw new System.Exception("Extención o Formato desconocido");
            }
            return result;
        }
        #endregion
    }
}
