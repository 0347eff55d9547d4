// Example for Privenex.Clasifica.Modelo: builds a position from the command line
// (position, text, then duties as TIPO=valor and observations as OBS=id:rubro:ambito)
// and prints its transfer-file line and its view.
using System;
using System.Globalization;
using System.Linq;
using Newtonsoft.Json;
using Privenex.Clasifica.Modelo.Models;

/// <summary>
/// Builds one PosicionNCM from the arguments: each TIPO=valor pair becomes a duty, and the IVA and
/// OBS keys fill their own lists. It then prints a cut of the fixed-width transfer line and the
/// position's view as JSON, leaving out null members.
/// </summary>
class Program
{
    static void Main(string[] args)
    {
        // Fewer than two arguments swap in a sample position.
        if (args.Length < 2) args = new[] { "8471.30.12.100A", "Maquinas portatiles", "DIE=16", "TE=3", "DII=0", "IVA=10.5", "OBS=20150:8:1" };
        var p = new PosicionNCM { Posicion = args[0], Texto = args[1], Aranceles = new System.Collections.Generic.List<Arancel>(), Unidad = new UnidadMedida { Codigo = "07" } };
        foreach (var a in args.Skip(2).Select(x => x.Split('=')))
        {
            if (a[0] == "IVA") p.IVA.Add(new IVA { Valor = float.Parse(a[1], CultureInfo.InvariantCulture) });
            else if (a[0] == "OBS")
            {
                // "20150:8:1" gives ID 20150, rubro 8 and ambito 1; a non-integer part, or fewer
                // than three parts, throws.
                var o = a[1].Split(':').Select(int.Parse).ToArray();
                p.Observaciones.Add(new ObservacionNCM { ID = o[0], RubroObservacionID = o[1], AmbitoID = o[2], Rubro = new RubroObservacion { ID = o[1], Nombre = "Rubro " + o[1] } });
            }
            else p.Aranceles.Add(new Arancel { Valor = float.Parse(a[1], CultureInfo.InvariantCulture), Tipo = new TipoArancel { Nombre = a[0] } });
        }
        string linea = p.getLineaArchivoTransferencia(false, p.Texto, "01");
        // Prints the first 14 characters and everything from offset 1792 (1538 + 254) on, without
        // trailing spaces; a line shorter than that makes Substring throw.
        Console.WriteLine("Linea (" + linea.Length + " caracteres): " + linea.Substring(0, 14) + "|" + linea.Substring(1538 + 254).TrimEnd());
        Console.WriteLine(JsonConvert.SerializeObject(p.ToPosicionView(), Formatting.Indented, new JsonSerializerSettings { NullValueHandling = NullValueHandling.Ignore }));
    }
}
