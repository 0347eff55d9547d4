/*
 * Entity for one tariff position with its observations, duties, taxes and classification
 * resolutions, plus the conversions that turn it into display views and into one record of a
 * fixed-width transfer file. ToPosicionView copies selected collections into a PosicionNCMView and
 * groups observations by rubro into import and export lists. getPosicionArchivoTransferencia fills
 * every column of a PosicionArchivoTransferencia with padded text, duty strings from getArancel
 * and one-character marks from getMarca and the observation checks. getLineaArchivoTransferencia
 * then asks that record for its line. ToPosicionCostosView and ToClaveValor give smaller
 * projections.
 */
using Privenex.Clasifica.Modelo.ViewModels;
using Privenex.Clasifica.Modelo.ViewModels.Nomenclador.NCM;
using ModeloClasifica.ViewModels.Nomenclador.NCM;
using System.Collections.Generic;
using System.Linq;

namespace Privenex.Clasifica.Modelo.Models
{
    public class PosicionNCM
    {
        public int ID { get; set; }
        /// <summary>
        /// Position code; getPosicionArchivoTransferencia reads characters 0–9 and 11–14 of it, so
        /// it needs at least 15 characters there.
        /// </summary>
        public string Posicion { get; set; }
        /// <summary>
        /// Shown in views, and written padded or cut to 254 characters as the SIM description of
        /// the transfer record.
        /// </summary>
        public string Texto { get; set; }
        public string TextoAnidado { get; set; }

        /// <summary>
        /// Nullable key for Unidad; with no unit the transfer record gets two spaces instead of a
        /// unit code.
        /// </summary>
        public int? UnidadID { get; set; }
        public virtual UnidadMedida Unidad { get; set; }

        /// <summary>
        /// Observations are matched by ID, RubroObservacionID and AmbitoID to set the
        /// transfer-record marks and the intervention letters.
        /// </summary>
        public virtual ICollection<ObservacionNCM> Observaciones { get; set; }
        public virtual ICollection<AntecedenteArancelarioNCM> AntecedentesArancelarios { get; set; }
        public virtual ICollection<ResolucionClasificacionNCM> ResolucionesClasificacion { get; set; }
        public virtual ICollection<ValorCriterioNCM> ValoresCriterio { get; set; }
        public virtual ICollection<ValorReferenciaNCM> ValoresReferencia { get; set; }
        public virtual ICollection<AntecedenteValorCriterio> AntecedentesValorCriterio { get; set; }
        public virtual ICollection<AntecedenteValorReferencia> AntecedentesValorReferencia { get; set; }
        public virtual ICollection<DumpingNCM> Dumping { get; set; }
        public virtual ICollection<IVA> IVA { get; set; }
        public virtual ICollection<ImpuestosInternos> ImpuestosInternos { get; set; }
        public virtual ICollection<ExcepcionObservacion> ExcepcionesObservaciones { get; set; }
        /// <summary>
        /// Read by Tipo.Nombre in getArancel and by TipoID in ToPosicionCostosView, so both
        /// navigations must be loaded for those lookups.
        /// </summary>
        public virtual ICollection<Arancel> Aranceles { get; set; }
        public virtual ICollection<ArancelAplicado> ArancelesAplicados { get; set; }

        /// <summary>
        /// Collections start empty so the counts and queries below work on a new instance.
        /// </summary>
        public PosicionNCM()
        {
            Observaciones = new List<ObservacionNCM>();
            AntecedentesArancelarios = new List<AntecedenteArancelarioNCM>();
            ResolucionesClasificacion = new List<ResolucionClasificacionNCM>();
            ValoresCriterio = new List<ValorCriterioNCM>();
            ValoresReferencia = new List<ValorReferenciaNCM>();
            IVA = new List<IVA>();
            ImpuestosInternos = new List<ImpuestosInternos>();
            ExcepcionesObservaciones = new List<ExcepcionObservacion>();
            AntecedentesValorCriterio = new List<AntecedenteValorCriterio>();
            AntecedentesValorReferencia = new List<AntecedenteValorReferencia>();
            Dumping = new List<DumpingNCM>();
            ArancelesAplicados = new List<ArancelAplicado>();
            Aranceles = new List<Arancel>();
        }

        /// <summary>
        /// CargarTexto controls whether Texto is copied, and CargarObservaciones whether
        /// observations are grouped; both default to true.
        /// </summary>
        public PosicionNCMView ToPosicionView(bool CargarTexto= true,bool CargarObservaciones=true)
        {
            PosicionNCMView p = new PosicionNCMView();
            p.ID = ID;
            p.Posicion = Posicion;
            if(CargarTexto)
            {
                p.Texto = Texto;
            }
            // Dumping, Aranceles and ResolucionesClasificacion are converted in separate try
            // blocks, so a failure in one leaves that view list at its default and the others
            // still load.
            try
            {
                if (Dumping != null)
                {
                    p.Dumpings = Dumping.Select(D => D.ToView()).ToList();
                }
            }
            catch (System.Exception) { }
            try
            {
                if (Aranceles != null)
                {
                    p.Aranceles = Aranceles.Select(A => A.ToView()).ToList();
                }
            }
            catch (System.Exception) { }
            // An exception while converting IVA is rethrown to the caller instead of being
            // swallowed like the neighbouring blocks.
            try
            {
                if (IVA != null)
                {
                    p.IVA = IVA.Select(I => I.ToView()).ToList();
                }
            }
            catch (System.Exception) { throw; }
            if (CargarObservaciones)
            {
                // An exception here, for example from an observation whose Rubro is null, is
                // written to the console and ends the grouping, keeping the groups built so far.
                try
                {
                    if (Observaciones != null)
                    {
                        foreach (ObservacionNCM Observacion in Observaciones)
                        {
                            // AmbitoID 1 sends the observation to the import list; any other
                            // AmbitoID sends it to the export list.
                            if (Observacion.AmbitoID == 1)
                            {
                                // Linear search by rubro name, so groups keep the order in which
                                // each rubro first appears and every observation of a rubro lands
                                // in the same group.
                                var r = p.ObservacionesImportacion.Where(R => R.Nombre == Observacion.Rubro.Nombre).FirstOrDefault();
                                if (r != null)
                                {
                                    r.Observaciones.Add(Observacion.ToObservacionView(false, true));
                                }
                                else
                                {
                                    // When the rubro is seen for the first time, the group is
                                    // created holding this observation.
                                    p.ObservacionesImportacion.Add(new RubroView { Nombre = Observacion.Rubro.Nombre, Observaciones = { Observacion.ToObservacionView(false, true) } });
                                }
                            }
                            else
                            {
                                var r = p.ObservacionesExportacion.Where(R => R.Nombre == Observacion.Rubro.Nombre).FirstOrDefault();
                                if (r != null)
                                {
                                    r.Observaciones.Add(Observacion.ToObservacionView(false, true));
                                }
                                else
                                {
                                    p.ObservacionesExportacion.Add(new RubroView { Nombre = Observacion.Rubro.Nombre, Observaciones = { Observacion.ToObservacionView(false, true) } });
                                }
                            }
                        }
                    }
                }
                catch (System.Exception e) { System.Console.WriteLine(e.ToString()); }
            }
            try
            {
                if (ResolucionesClasificacion != null)
                {
                    p.ResolucionesClasificacion = ResolucionesClasificacion.Select(R => R.ToView()).ToList();
                }
            }
            catch (System.Exception) { }
            return p;
        }

        /// <summary>
        /// Builds the record with getPosicionArchivoTransferencia and returns the text that its
        /// GetLineaArchivo produces.
        /// </summary>
        public string getLineaArchivoTransferencia(bool TieneSufijos,string DescripcionNCM,string Ramo)
        {
            PosicionArchivoTransferencia p = getPosicionArchivoTransferencia(TieneSufijos, DescripcionNCM, Ramo);
            return p.GetLineaArchivo();
        }

        /// <summary>
        /// Fills each column with text of a fixed width; Posicion, DescripcionNCM and Texto must be
        /// non-null, Aranceles must have Tipo loaded, and Observaciones, IVA, ImpuestosInternos and
        /// ValoresCriterio must be non-null.
        /// </summary>
        public PosicionArchivoTransferencia getPosicionArchivoTransferencia(bool TieneSufijos, string DescripcionNCM, string Ramo)
        {
            PosicionArchivoTransferencia p = new PosicionArchivoTransferencia();
            // Drops the character at index 10: a 15-character value "ABCDEFGHIJ-KLMN" becomes the
            // 14-character "ABCDEFGHIJKLMN"; a shorter Posicion throws
            // ArgumentOutOfRangeException.
            p.Posicion = Posicion.Substring(0, 10) + Posicion.Substring(11, 4);
            // Right-pads with spaces or cuts to exactly 1524 characters; a 1000-character
            // description gets 524 spaces.
            if (DescripcionNCM.Length <= 1524)
            {
                p.DescripcionNCM =  DescripcionNCM + new string(' ', 1524 - DescripcionNCM.Length) ;
            }
            else
            {
                p.DescripcionNCM = DescripcionNCM.Substring(0, 1524);
            }

            // Same rule at 254 characters for the SIM description.
            if (Texto.Length <= 254)
            {
                p.DescripcionSIM = Texto + new string(' ', 254 - Texto.Length);
            }
            else
            {
                p.DescripcionSIM = Texto.Substring(0, 254);
            }
            if (TieneSufijos)
            {
                p.TieneSufijo = "*";
            }
            else
            {
                p.TieneSufijo = new string(' ', 1);
            }
            if (Unidad != null)
            {
                p.UnidadEstadistica = Unidad.Codigo;
            }
            else
            {
                p.UnidadEstadistica = new string(' ', 2);
            }
            p.Ramo = Ramo;
            p.TieneMarcaModeloVersion = " ";
            // Each duty column is looked up by type name through getArancel and reads " 0.00" when
            // the position has no duty of that type.
            p.DerechoImportacionExtrazona = this.getArancel("DIE");
            p.Estadistica = this.getArancel("TE");
            p.DerechoEspecifico = this.getArancel("DIEM");
            p.ReintegroExtrazona = this.getArancel("RE");
            p.UnidadDerechoEspecifico = new string(' ', 10);
            p.DerechoImportacionIntrazona = getArancel("DII");
            p.DerechoExportacion = getArancel("DE");
            // The three reintegro columns are fixed at zero in the same five-character format
            // getArancel uses.
            p.ReintegroBrasil = " 0.00";
            p.ReintegroUruguay = " 0.00";
            p.ReintegroParaguay = " 0.00";
            p.AEC = getArancel("AEC");
            p.AnexoDec660 = new string(' ', 1);
            p.BienCapital = new string(' ', 1);
            p.Reservado = new string(' ', 3);
            // Every source column gets the same 11-character text plus 7 spaces, 18 characters in
            // all.
            p.FuenteDerechoImportacionExtrazona = "690/02 Dec." + new string(' ', 7);
            p.FuenteEstadistica = "690/02 Dec." + new string(' ', 7);
            p.FuenteDerechoEspecifico = "690/02 Dec." + new string(' ', 7);
            p.FuenteDerechoExportacion = "690/02 Dec." + new string(' ', 7);
            p.FuenteReintegroExtrazona = "690/02 Dec." + new string(' ', 7);
            p.FuenteDerechoImportacionIntrazona = "690/02 Dec." + new string(' ', 7);
            p.FuenteReintegroBrasil = "690/02 Dec." + new string(' ', 7);
            p.FuenteReintegroUruguay = "690/02 Dec." + new string(' ', 7);
            p.FuenteReintegroParaguay = "690/02 Dec." + new string(' ', 7);
            p.Reservado2 = new string(' ', 36);
            // Marks from getMarca are "*" when the condition holds and a space otherwise; several
            // come from whether an observation with a specific ID is attached.
            p.TieneImpuestosInternos = getMarca(ImpuestosInternos.Count > 0);
            p.TieneEstampillado = getMarca(TieneObservacion(31743));
            p.TieneEtiquetado = getMarca(false);
            p.TieneIntervencion = getMarca(TieneIntervenciones());
            p.TieneProhibicion = getMarca(TieneProhibiciones());
            p.TieneAntidumping = getMarca(TieneObservacion(32703));
            p.TieneExencionEstadistica = getMarca(false);
            // getMarcaUsados returns the constant "1", and getValorIVA returns a digit code
            // described at that method.
            p.TieneUsados = getMarcaUsados();
            p.TieneExentoIVA = getValorIVA();
            p.TieneCertificadoOrigen = getMarca(false);
            // The reference-value mark is set from ValoresCriterio, not ValoresReferencia.
            p.TieneValoresReferencia = getMarca(ValoresCriterio.Count > 0);
            p.TieneCertificadoInspPreembarque = getMarca(false);
            p.TieneLealtadComercial = getMarca(false);
            p.IndicadorMaximoArancel = "1";
            p.TieneListaExclusiones = new string(' ', 1);
            p.TieneBienCapital = getMarca(TieneObservacion(21262));
            p.TieneBienInformaticaTelecomunicaciones = getMarca(false);
            p.TieneRegAdecuacion = new string(' ', 1);
            p.TieneCupoSalvaguardia = getMarca(false);
            p.TieneFormularioInformativo = getMarca(false);
            p.TieneInsumosInversionesMineras = getMarca(false);
            p.TieneSeguridadGas = getMarca(TieneObservacion(32610));
            p.TieneSeguridadAceros = getMarca(false);
            p.FechaActualizacion = new string(' ', 6);
            p.TieneExistenciaAperturaANA = new string(' ', 1);
            p.PosicionANA = new string(' ', 11);
            // Five-character strings of intervention letters, one per matching observation.
            p.TieneIntervencionImportacion = getIntervencionesImportacion();
            p.TieneIntervencionExportacion = getIntervencionesExportacion();
            p.TieneAsbesto = getMarca(TieneObservacion(32540));
            p.TieneBifelinos = getMarca(false);
            p.TieneMercadoCambiosImportacion = new string(' ', 1);
            p.TieneMercadoCambiosExportacion = new string(' ', 1);
            p.TieneIVAFacilidadesPago = getMarca(false);
            p.TienePosiciones = getMarca(false);
            p.TieneAsientosAlerta = getMarca(TieneObservacion(32629));
            p.TieneLicenciaNoAutomatica = new string(' ', 1);
            p.Reservado3 = new string(' ', 11);
            return p;
        }

        /// <summary>
        /// Uses the first duty whose type name matches. Formats with two decimals and turns any
        /// comma into a dot so the output does not depend on culture. Values below 10 get a leading
        /// space, keeping values from 0 to 99.99 five characters wide: 3.5 gives " 3.50" and 12
        /// gives "12.00". A missing duty gives " 0.00".
        /// </summary>
        public string getArancel(string Nombre)
        {
            Arancel A = Aranceles.Where(X => X.Tipo.Nombre == Nombre).FirstOrDefault();
            if(A!=null)
            {
                if(A.Valor<10)
                {
                    return " "+ A.Valor.ToString("0.00").Replace(',', '.');
                }
                return A.Valor.ToString("0.00").Replace(',', '.');
            }
            return " 0.00";
        }

        /// <summary>
        /// One-character mark: "*" for true, a space for false.
        /// </summary>
        public string getMarca(bool Valor)
        {
            if(Valor)
            {
                return "*";
            }
            return " ";
        }

        public string getMarcaUsados()
        {
            TieneObservacion(32660);
            return "1";
        }

        /// <summary>
        /// True when any attached observation has exactly this ID.
        /// </summary>
        private bool TieneObservacion(int ObservacionID)
        {
            return Observaciones.Where(O => O.ID == ObservacionID).Select(O => O.ID).Count() > 0;
        }

        /// <summary>
        /// Code for the VAT column: no entries give "0"; one entry gives "0", "1" or "2" for rates
        /// 0, 10.5 and 21 by exact comparison, and "3" for any other rate; two or more entries give
        /// "3".
        /// </summary>
        public string getValorIVA()
        {
            if(IVA.Count>1)
            {
                return "3";
            }
            else if(IVA.Count==1)
            {
                IVA _IVA = IVA.FirstOrDefault();
                if (_IVA.Valor == 0)
                {
                    return "0";
                }
                else if (_IVA.Valor == 10.5)
                {
                    return "1";
                }
                else if (_IVA.Valor == 21)
                {
                    return "2";
                }
                return "3";
            }
            return "0";
        }

        /// <summary>
        /// True when any observation belongs to rubro 11.
        /// </summary>
        public bool TieneIntervenciones()
        {
            return Observaciones.Where(O => O.RubroObservacionID == 11).Select(O => O.ID).Count() > 0;
        }

        /// <summary>
        /// True when any observation belongs to rubro 8.
        /// </summary>
        public bool TieneProhibiciones()
        {
            return Observaciones.Where(O => O.RubroObservacionID == 8).Select(O => O.ID).Count() > 0;
        }

        /// <summary>
        /// Concatenates the letters of rubro 8 observations with AmbitoID 1 in collection order,
        /// then pads with spaces or cuts to 5. Letters "A" and "G" give "AG   "; seven letters keep
        /// only the first five.
        /// </summary>
        public string getIntervencionesImportacion()
        {
            string I = "";
            foreach (ObservacionNCM O in Observaciones.Where(O => O.AmbitoID == 1 && O.RubroObservacionID == 8).ToList())
            {
                I += getLetraIntervencion(O.ID);
            }
            if (I.Length < 5)
            {
                I += new string(' ', 5 - I.Length);
            }
            else if (I.Length > 5)
            {
                I = I.Substring(0, 5);
            }
            return I;
        }

        /// <summary>
        /// Same as the import version but for AmbitoID 2.
        /// </summary>
        public string getIntervencionesExportacion()
        {
            string I = "";
            foreach (ObservacionNCM O in Observaciones.Where(O => O.AmbitoID == 2 && O.RubroObservacionID == 8).ToList())
            {
                I += getLetraIntervencion(O.ID);
            }
            if (I.Length < 5)
            {
                I += new string(' ', 5 - I.Length);
            }
            else if (I.Length > 5)
            {
                I = I.Substring(0, 5);
            }
            return I;
        }

        /// <summary>
        /// Maps an observation ID to one letter; unlisted IDs give an empty string and so take no
        /// slot in the five-character field.
        /// </summary>
        public string getLetraIntervencion(int ID)
        {
            switch (ID)
            {
                case 32183:
                    return "A";
                case 19937:
                    return "O";
                case 19962:
                    return "G";
                case 32555:
                    return "T";
                case 20150:
                    return "I";
                case 20597:
                    return "S";
                case 20595:
                    return "C";
                case 20594:
                    return "E";
                case 20372:
                    return "K";
                case 20193:
                    return "H";
                case 20106:
                    return "F";
                case 19744:
                    return "D";
                case 19716:
                    return "L";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Pairs the ID with the Posicion text.
        /// </summary>
        public ClaveValor ToClaveValor()
        {
            return new ClaveValor { ID = ID, Valor = Posicion };
        }

        /// <summary>
        /// Copies each duty into the view slot chosen by TipoID. Unknown TipoIDs are ignored, and
        /// if a type appears twice the last one wins.
        /// </summary>
        public PosicionNCMCostosView ToPosicionCostosView()
        {
            PosicionNCMCostosView v = new PosicionNCMCostosView();

            v.Texto = Texto;

            ArancelesView aranceles = new ArancelesView();
            foreach (Arancel A in Aranceles)
            {
                switch (A.TipoID)
                {
                    case 1:
                        aranceles.AEC = A.Valor;
                        break;
                    case 2:
                        aranceles.DIE = A.Valor;
                        break;
                    case 3:
                        aranceles.DII = A.Valor;
                        break;
                    case 4:
                        aranceles.DIEM = A.Valor;
                        break;
                    case 5:
                        aranceles.TE = A.Valor;
                        break;
                    case 6:
                        aranceles.DE = A.Valor;
                        break;
                    case 7:
                        aranceles.RE = A.Valor;
                        break;
                    case 8:
                        aranceles.RI = A.Valor;
                        break;
                    case 9:
                        aranceles.DEI = A.Valor;
                        break;
                }
            }
            v.Aranceles = aranceles;
            return v;
        }
    }
}
