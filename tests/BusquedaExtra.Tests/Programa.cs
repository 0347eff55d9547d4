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

        private static Exception _error;

        static Programa()
        {
            // A failure inside a form's event ends the program (and the test) instead of waiting on an error dialog.
            Application.ThreadException += (s, e) => { _error = _error ?? e.Exception; Application.Exit(); };
        }

        /// <summary>Program.Main(args); accion gets the lookup form and its grid once it shows.</summary>
        public static void Correr(Action<Form, GridView> accion, params string[] args)
        {
            _error = null;
            AlMostrarse("Form1", f => accion(f, (GridView)((GridControl)f.Controls["gridControl1"]).MainView));
            Program.Main(args);
            if (_error != null) throw new Exception("Error en el programa", _error);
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

        public static Control Ctl(Form f, string nombre) => f.Controls.Find(nombre, true).Single();

        /// <summary>A toolbar button of the edit dialogs, clicked.</summary>
        public static void Boton(Form f, string nombre) => ((ToolStrip)Ctl(f, "toolStripMenu")).Items[nombre].PerformClick();

        /// <summary>Program.Main for catalogue C1; accion gets FrmEdicion, opened with F6 on the first article.</summary>
        public static void Editar(Action<Form> accion)
        {
            Correr((f, v) =>
            {
                AlMostrarse("FrmEdicion", e => { accion(e); e.Close(); });
                v.FocusedRowHandle = 0;
                Tecla(f, Keys.F6);
                f.Close();
            }, "catalogos", "C1");
        }
    }
}
