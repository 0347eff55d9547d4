// Example host of Privenex.LibImportarInternosZaltano on DamNet's INTERNOS database:
//   listar [interno] [cliente] [desde hasta]   lists the internos (dates as yyyy-MM-dd filter fechaalta)
//   exportar archivo.zip interno...            writes those internos to the zip (contenido.xml)
//   importar archivo.zip                       writes the zip's internos to the database, replacing them
using System;
using System.Globalization;
using System.Linq;
using Privenex.LibImportarInternosZaltano;

public static class Program
{
    public static int Main(string[] args)
    {
        switch (args.Length > 0 ? args[0] : "")
        {
            case "listar":
                Func<int, DateTime> fecha = i => args.Length > i ? DateTime.ParseExact(args[i], "yyyy-MM-dd", CultureInfo.InvariantCulture) : DateTime.Today;
                foreach (var f in DA.SeleccionarInternosZaltanoParaSeleccion(args.Length > 4, args.ElementAtOrDefault(1) ?? "", fecha(3), fecha(4), args.ElementAtOrDefault(2) ?? ""))
                    Console.WriteLine(string.Join("\t", f.Interno, f.Subregimen, f.Aduana, f.Cliente, f.Fecha.ToString("yyyy-MM-dd")));
                return 0;
            case "exportar":
                var dataSet = DA.SeleccionarDataSetInterno(args.Skip(2).ToList());
                Zip.GuardarDataSet(args[1], dataSet);
                Console.WriteLine(string.Join(", ", dataSet.Tables.Cast<System.Data.DataTable>().Select(t => t.TableName + ": " + t.Rows.Count)));
                return 0;
            case "importar":
                var datos = Zip.CargarDataSet(args[1]);
                var internos = DA.ObtenerInternosParaSeleccionDeDataSet(datos).Select(f => f.Interno).ToList();
                foreach (string interno in internos)
                    Console.WriteLine(interno + (DA.ExisteInterno(interno) ? ": reemplazado" : ": nuevo"));
                DA.GuardarDataSet(internos, datos);
                return 0;
        }
        Console.Error.WriteLine("Uso: listar [interno] [cliente] [desde hasta] | exportar archivo.zip interno... | importar archivo.zip");
        return 2;
    }
}
