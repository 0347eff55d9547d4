/*
 * Builds a tariff report for a catalog. It loads article and NCM pairs through the data layer and
 * sends the distinct NCM codes to a remote position service as JSON POST requests, up to 25 codes
 * per request. The returned positions are merged by code. It then fills one row per article with
 * duty, statistics, refund and LNA values. Articles whose code got no position still get a row
 * holding only the article id and the NCM. The other three report operations throw
 * NotSupportedException.
 */
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.Clasifica.Modelo.ViewModels;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Net;

namespace Privenex.Catalogos.Net.ReporteNCM
{
    #region Clase ReporteNCMWebService
    public class ReporteNCMWebService : IReporteNCM
    {
        /// <summary>
        /// Caps how many NCM codes go into one web request, so a large catalog is split over
        /// several calls.
        /// </summary>
        private const int maximoStringPorConsulta = 25;

        #region Metodos públicos
        public List<FilaReporteNCM> generarReporteNcm(string idCatalogo)
        {
            List<ArticuloNCM> lista = SqlFactoryDA.getReporteNCMDA().CargarNCMParaWebService(idCatalogo);

            List<FilaReporteNCM> listaReporteNcm = new List<FilaReporteNCM>();
            List<PosicionNCMView> posiciones = new List<PosicionNCMView>();

            // Duplicates are dropped so each code is requested once, even if many articles share
            // it.
            List<string> uniqueListNCMs = lista.Select(a => a.ncm).Distinct().ToList();

            // Steps through the codes in windows of 25: with 60 distinct codes, i takes 0, 25 and
            // 50, and the windows hold 25, 25 and 10 codes.
            for (int i = 0; i < uniqueListNCMs.Count(); i= i + maximoStringPorConsulta)
            {
                int maximoRangoLista;

                // The last window takes only the remaining count, so GetRange never reads past the
                // end of the list.
                if (uniqueListNCMs.Count() - i > maximoStringPorConsulta)
                    maximoRangoLista = maximoStringPorConsulta;
                else
                    maximoRangoLista = uniqueListNCMs.Count() - i;

                List<string> rangeList = uniqueListNCMs.GetRange(i, maximoRangoLista);

                using (WebClient client = new WebClient())
                {
                    client.Headers[HttpRequestHeader.ContentType] = "application/json";
                    client.Headers[HttpRequestHeader.Accept] = "application/json";

                    string param = JsonConvert.SerializeObject(rangeList);

                    // Sends one request per window. A failed request throws and ends the whole
                    // report.
                    string res = client.UploadString(Properties.Settings.Default.UrlClasificaWebService + "api/PosicionNCM/ObtenerPosiciones", "POST", param);

                    List<PosicionNCMView> posicionesView = JsonConvert.DeserializeObject<List<PosicionNCMView>>(res);

                    foreach (PosicionNCMView pos in posicionesView)
                    {
                        // A position already collected from an earlier window is skipped, so each
                        // Posicion appears at most once in the list.
                        if (!posiciones.Any(p => p.Posicion == pos.Posicion))
                        {
                            posiciones.Add(pos);
                        }
                    }
                }
            }

            foreach (ArticuloNCM a in lista)
            {
                FilaReporteNCM filaReporte = new FilaReporteNCM();

                filaReporte.idArticulo = a.idArticulo;

                filaReporte.ncm = a.ncm;

                // Because positions are deduplicated, at most one can match, and SingleOrDefault
                // returns null when none does.
                PosicionNCMView posicionView = posiciones.Where(p => p.Posicion == filaReporte.ncm).SingleOrDefault();

                if (posicionView != null)
                {
                    // Each of these six tariff types must appear exactly once in Aranceles. Single
                    // throws if one is missing or repeated.
                    filaReporte.porcDerImpoIntrazona = (decimal)posicionView.Aranceles.Where(ar => ar.Tipo == "DII").Single().Valor;
                    filaReporte.porcDerImpoExtrazona = (decimal)posicionView.Aranceles.Where(ar => ar.Tipo == "DIE").Single().Valor;
                    filaReporte.porcDerExpo = (decimal ) posicionView.Aranceles.Where(ar => ar.Tipo == "DEE").Single().Valor;
                    filaReporte.porcEstadistica = (decimal)posicionView.Aranceles.Where(ar => ar.Tipo == "TE").Single().Valor;
                    filaReporte.porcReintegroExtrazona = (decimal)posicionView.Aranceles.Where(ar => ar.Tipo == "RE").Single().Valor;
                    filaReporte.porcReintegroIntrazona = (decimal)posicionView.Aranceles.Where(ar => ar.Tipo == "RI").Single().Valor;
                    filaReporte.tieneLna = posicionView.TieneLNA;
                    filaReporte.anexoLna = posicionView.NombreLNA;

                    // Unlike the other tariffs, the Ganancias entry is optional, and porcGanancias
                    // is set only when it exists.
                    ArancelView porcGanancias = posicionView.Aranceles.Where(ar => ar.Tipo == "Ganancias").SingleOrDefault();
                    if(porcGanancias != null)
                    {
                        filaReporte.porcGanancias = (decimal)porcGanancias.Valor;
                    }
                }

                listaReporteNcm.Add(filaReporte);
            }

            return listaReporteNcm;
        }

        public List<FilaReporteNCM> generarReporteNcmPorInterno(string interno)
        {
            // Lookup by internal code is not offered through the web service.
            throw new NotSupportedException();
        }

        public List<FilaReporteNCM> generarReporteNcmPorNCM(string ncm)
        {
            throw new NotSupportedException();
        }

        public DataTable generarReporteInternosDondeFueUsadoNcm(string ncm)
        {
            throw new NotSupportedException();
        }
        #endregion
    }
    #endregion
}
