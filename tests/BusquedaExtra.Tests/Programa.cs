using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DevExpress.XtraGrid;
using DevExpress.XtraGrid.Views.Grid;
using Privenex.Tests;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace BusquedaExtra.Tests
{
    /// <summary>Runs BusquedaExtra as its caller does (Program.Main with the arguments) and drives its forms from a timer.</summary>
    internal static class Programa
    {
        public static SqlServerStandIn Base()
        {
            SqlServerStandIn db = SqlServerStandIn.Start();
            db.WriteDataAccessConfig("CATALOGOS");
            Privenex.Util.Registro.SaveSetting("Sistema_zaltano3", "Busqueda", "Key", "sin elegir");
            return db;
        }

        /// <summary>Runs accion on the form named nombre once it shows (modal dialogs block the caller).</summary>
        public static void AlMostrarse(string nombre, Action<Form> accion)
        {
            Timer reloj = new Timer { Interval = 100 };
            reloj.Tick += (s, e) =>
            {
                Form f = Application.OpenForms.Cast<Form>().FirstOrDefault(x => x.Name == nombre && x.Visible);
                if (f == null) return;
                reloj.Stop();
                accion(f);
            };
            reloj.Start();
        }

        /// <summary>Program.Main(args); accion gets the lookup form and its grid once it shows.</summary>
        public static void Correr(Action<Form, GridView> accion, params string[] args)
        {
            AlMostrarse("Form1", f => accion(f, (GridView)((GridControl)f.Controls["gridControl1"]).MainView));
            Program.Main(args);
        }

        public static string Clave() => Privenex.Util.Registro.GetSetting("Sistema_zaltano3", "Busqueda", "Key", "");

        /// <summary>A key as the user presses it, through the form's own ProcessCmdKey.</summary>
        public static void Tecla(Form f, Keys tecla)
        {
            object[] args = { Message.Create(f.Handle, 0x100, (IntPtr)tecla, IntPtr.Zero), tecla };
            typeof(Busqueda_Avanzada.Form1).GetMethod("ProcessCmdKey", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(f, args);
        }

        public static void Clic(Control c)
        {
            typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, new object[] { EventArgs.Empty });
        }

        public static object Celda(GridView v, int fila, string columna) => v.GetRowCellValue(fila, v.Columns[columna]);
    }
}
