using System;
using System.Windows.Forms;

namespace BusquedaExtra
{
    /// <summary>
    /// The lookup's arguments, as the calling program passes them: entidad [idcatalogo [idempresa [idarticulo]]].
    /// Entidad is required: reading it without arguments throws, which Form1 reports as invalid arguments.
    /// </summary>
    public static class Argumentos
    {
        private static string[] _args = new string[0];

        internal static void Cargar(string[] args) { _args = args ?? new string[0]; }

        public static string Entidad
        {
            get { if (_args.Length == 0) throw new ArgumentException("Falta la entidad"); return _args[0]; }
        }

        public static string IdCatalogo => Arg(1);
        public static string IdEmpresa => Arg(2);
        public static string idArticulo => Arg(3);

        private static string Arg(int i) { return _args.Length > i ? _args[i] : ""; }
    }

    public static class Program
    {
        [STAThread]
        public static void Main(string[] args)
        {
            Argumentos.Cargar(args);
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new Busqueda_Avanzada.Form1());
        }
    }
}
