/*
 * Shared helpers: a save-file prompt that returns the chosen path, and an update check that
 * compares the version published at the configured URL with the one in the registry.
 */
using System;
using System.Windows.Forms;
using System.Net;
using Microsoft.Win32;
using System.Net.NetworkInformation;

namespace Privenex.Catalogos.Net
{
    public class Utils
    {
        #region desde ZALTANO

        public static string ShowSaveFileDialog(string title, string filter, string name)
        {
            SaveFileDialog dia = new SaveFileDialog();
            dia.RestoreDirectory = true;
            int z;
            // For "reporte.xls" z is 8, leaving "reporte"; with no dot z is 0 and the name is
            // kept.
            z = name.LastIndexOf(".") + 1;
            if (z > 0)
            {
                name = name.Substring(0, z - 1); //quita la extencion del file
            }
            dia.Title = "Exportar a  " + title;
            dia.FileName = name;
            dia.Filter = filter;
            if (dia.ShowDialog() == DialogResult.OK)
                return dia.FileName;
            // An empty string means the user cancelled.
            return "";
        }

        public static bool EstaActualizado()
        {
            using (WebClient descargando = new WebClient())
            {
                string fileContent = descargando.DownloadString(Properties.Settings.Default.UrlVersionApp);
                string[] split = fileContent.Split(new string[] { "</>" }, StringSplitOptions.RemoveEmptyEntries);
                // int.Parse throws on non-numeric text, and nothing here catches it.
                int versionServidor = int.Parse(split[0]);
                // A missing registry value reads as 0, so any published version above 0 counts as
                // newer.
                int versionLocal = int.Parse((Registry.GetValue("HKEY_LOCAL_MACHINE\\SOFTWARE\\Privenex 2000\\Zaltano", "version", "0") ?? "0").ToString());

                return (versionLocal >= versionServidor);
            }
        }

        #endregion
    }


}
