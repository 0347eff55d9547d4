/*
 * Saves a DataSet into a zip file as one entry named contenido.xml holding its XML with schema,
 * and loads it back from that entry, so a file written by GuardarDataSet can be read by
 * CargarDataSet with the same tables and column types.
 */
using System;
using System.Data;
using ICSharpCode.SharpZipLib.Zip;
using System.IO;

namespace Privenex.LibImportarInternosZaltano
{
    public class Zip
    {
        public static void GuardarDataSet(string pathArchivo,DataSet dataSet)
        {
            // FileMode.Create replaces any existing file at the path.
            FileStream fs = File.Open(pathArchivo, FileMode.Create, FileAccess.ReadWrite);
            
            ZipOutputStream s = new ZipOutputStream(fs);
            s.IsStreamOwner = true; // Causes the whole file to be closed when the ZipOutputStream is closed. 
            try
            {
                s.SetLevel(3); // 0-9, 9 being the highest level of compression 
                ZipEntry entry = new ZipEntry("contenido.xml");
                entry.DateTime = DateTime.Now;
                s.PutNextEntry(entry);

                // WriteSchema embeds table and column definitions, so ReadXml rebuilds the types
                // instead of inferring them.
                dataSet.WriteXml(s, XmlWriteMode.WriteSchema);

                s.CloseEntry();
            }
            finally
            {
                s.Close();
            }
        }

        /// <summary>
        /// Carga el dataset desde un archivo comprimido con zip
        /// </summary>
        /// <param name="pathArchivo">fullpath de archivo</param>
        public static DataSet CargarDataSet(string pathArchivo)
        {
            using (FileStream fs = File.Open(pathArchivo, FileMode.Open, FileAccess.Read))
            using (ZipFile zipFile = new ZipFile(fs))
            {
                ZipEntry zipEntry = zipFile.GetEntry("contenido.xml");
                // Only this entry name is read; a zip without it is rejected with
                // ArgumentException.
                if (zipEntry == null) throw new ArgumentException("No se encontro contenido.xml en el archivo " + pathArchivo);
                using (Stream zipStream = zipFile.GetInputStream(zipEntry))
                {
                    DataSet dataSet = new DataSet();
                    dataSet.ReadXml(zipStream);
                    return dataSet;
                }
            }
        }
    }
}
