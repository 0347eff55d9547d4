/*
 * Defines plain data classes with no logic besides one method. PosicionArchivoTransferencia holds
 * one record as sixty-eight string properties, and GetLineaArchivo joins most of them into a
 * single line of text. Each remaining class has the same shape: an int ID, a Posicion string, a
 * nullable int key and a virtual property typed as the related entity. The key and the entity
 * property are separate auto-properties, so callers must keep them consistent. No type here
 * validates, parses or converts its values.
 */
namespace Privenex.Clasifica.Modelo.Models
{
    /// <summary>
    /// Every property is a string, including the amounts, flags and dates. Values are stored and
    /// emitted exactly as assigned, so widths, padding and number formats are the caller's
    /// responsibility.
    /// </summary>
    public class PosicionArchivoTransferencia
    {
        /// <summary>
        /// Posicion is the first term of GetLineaArchivo, so its length sets where every later
        /// value starts in the line.
        /// </summary>
        public string Posicion { get; set; }
        public string DescripcionNCM { get; set; }
        public string DescripcionSIM { get; set; }
        public string TieneSufijo { get; set; }
        public string UnidadEstadistica { get; set; }
        public string Ramo { get; set; }
        public string TieneMarcaModeloVersion { get; set; }
        public string DerechoImportacionExtrazona { get; set; }
        public string Estadistica { get; set; }
        public string DerechoEspecifico { get; set; }
        public string DerechoExportacion { get; set; }
        public string ReintegroExtrazona { get; set; }
        public string UnidadDerechoEspecifico { get; set; }
        public string DerechoImportacionIntrazona { get; set; }
        public string ReintegroBrasil { get; set; }
        public string ReintegroUruguay { get; set; }
        public string ReintegroParaguay { get; set; }
        public string AEC { get; set; }
        public string AnexoDec660 { get; set; }
        public string BienCapital { get; set; }
        public string Reservado { get; set; }
        public string FuenteDerechoImportacionExtrazona { get; set; }
        public string FuenteEstadistica { get; set; }
        public string FuenteDerechoEspecifico { get; set; }
        public string FuenteDerechoExportacion { get; set; }
        public string FuenteReintegroExtrazona { get; set; }
        public string FuenteDerechoImportacionIntrazona { get; set; }
        public string FuenteReintegroBrasil { get; set; }
        public string FuenteReintegroUruguay { get; set; }
        public string FuenteReintegroParaguay { get; set; }
        public string Reservado2 { get; set; }
        public string TieneImpuestosInternos { get; set; }
        public string TieneEstampillado { get; set; }
        public string TieneEtiquetado { get; set; }
        public string TieneIntervencion { get; set; }
        public string TieneProhibicion { get; set; }
        public string TieneAntidumping { get; set; }
        public string TieneExencionEstadistica { get; set; }
        public string TieneUsados { get; set; }
        public string TieneExentoIVA { get; set; }
        public string TieneCertificadoOrigen { get; set; }
        public string TieneValoresReferencia { get; set; }
        public string TieneCertificadoInspPreembarque { get; set; }
        public string TieneLealtadComercial { get; set; }
        public string IndicadorMaximoArancel { get; set; }
        public string TieneListaExclusiones { get; set; }
        public string TieneBienCapital { get; set; }
        public string TieneBienInformaticaTelecomunicaciones { get; set; }
        public string TieneRegAdecuacion { get; set; }
        public string TieneCupoSalvaguardia { get; set; }
        public string TieneFormularioInformativo { get; set; }
        public string TieneInsumosInversionesMineras { get; set; }
        public string TieneSeguridadGas { get; set; }
        public string TieneSeguridadAceros { get; set; }
        /// <summary>
        /// FechaActualizacion is a string, not a date type, so GetLineaArchivo writes whatever text
        /// was assigned, in whatever format.
        /// </summary>
        public string FechaActualizacion { get; set; }
        public string TieneExistenciaAperturaANA { get; set; }
        public string PosicionANA { get; set; }
        public string TieneIntervencionImportacion { get; set; }
        public string TieneIntervencionExportacion { get; set; }
        public string TieneAsbesto { get; set; }
        public string TieneBifelinos { get; set; }
        public string TieneMercadoCambiosImportacion { get; set; }
        public string TieneMercadoCambiosExportacion { get; set; }
        public string TieneIVAFacilidadesPago { get; set; }
        public string TienePosiciones { get; set; }
        public string TieneAsientosAlerta { get; set; }
        public string TieneLicenciaNoAutomatica { get; set; }
        public string Reservado3 { get; set; }

        /// <summary>
        /// Builds the line by concatenating property values with no separator, padding or trimming.
        /// A null property adds nothing because C# string concatenation treats null as empty. For
        /// example, Posicion "AB", DescripcionNCM null and DescripcionSIM "CD" give "ABCD", and
        /// every value after the null shifts left. If all the properties are null, the result is an
        /// empty string rather than null.
        /// </summary>
        public string GetLineaArchivo()
        {
            // The order of terms in this expression, not the order of declaration, decides where
            // each value lands. Inserting, removing or reordering a term moves every value after
            // it, which changes the line for any reader that splits it by position.
            return Posicion + DescripcionNCM + DescripcionSIM + TieneSufijo + UnidadEstadistica + Ramo + TieneMarcaModeloVersion + DerechoImportacionExtrazona + Estadistica + DerechoEspecifico + DerechoExportacion + ReintegroExtrazona + UnidadDerechoEspecifico + DerechoImportacionIntrazona + DerechoExportacion + ReintegroBrasil + ReintegroUruguay + ReintegroParaguay + AEC + AnexoDec660 + BienCapital + Reservado + FuenteDerechoImportacionExtrazona + FuenteEstadistica + FuenteDerechoEspecifico + FuenteDerechoExportacion + FuenteReintegroExtrazona + FuenteDerechoImportacionIntrazona + FuenteReintegroBrasil + FuenteReintegroUruguay + FuenteReintegroParaguay + Reservado2 + TieneImpuestosInternos + TieneEstampillado + TieneEtiquetado + TieneIntervencion + TieneProhibicion + TieneAntidumping + TieneExencionEstadistica + TieneUsados + TieneExentoIVA + TieneCertificadoOrigen + TieneValoresReferencia + TieneCertificadoInspPreembarque + TieneLealtadComercial + IndicadorMaximoArancel + TieneListaExclusiones + TieneBienCapital + TieneBienInformaticaTelecomunicaciones + TieneRegAdecuacion + TieneCupoSalvaguardia + TieneFormularioInformativo + TieneInsumosInversionesMineras + TieneSeguridadGas + TieneSeguridadAceros + FechaActualizacion + TieneExistenciaAperturaANA + PosicionANA + TieneIntervencionImportacion + TieneIntervencionExportacion + TieneAsbesto + TieneBifelinos + TieneMercadoCambiosImportacion + TieneMercadoCambiosExportacion + TieneIVAFacilidadesPago + TienePosiciones + TieneAsientosAlerta + TieneLicenciaNoAutomatica;
        }
    }

    /// <summary>
    /// The ID is a non-nullable int and defaults to 0 until assigned. The key is int?, so a row can
    /// carry a Posicion with no related record.
    /// </summary>
    public class PosicionExcluirAntecedenteArancelario
    {
        public int ID { get; set; }

        /// <summary>
        /// Posicion is an unchecked string: null, empty or any length is accepted as is.
        /// </summary>
        public string Posicion { get; set; }

        /// <summary>
        /// Assigning this key does not load or change AntecedenteArancelarioNCM, and assigning the
        /// entity does not update the key. Keep both in agreement when building a row by hand.
        /// </summary>
        public int? AntecedenteArancelarioID { get; set; }

        /// <summary>
        /// Declared virtual, so a derived type may override the getter and setter. The shown code
        /// only stores the reference.
        /// </summary>
        public virtual AntecedenteArancelarioNCM AntecedenteArancelarioNCM { get; set; }
    }

    /// <summary>
    /// Uses the same ID, Posicion, nullable key and entity pattern as the previous class. Here the
    /// key is named AntecedenteValorCriterioID and the entity type is AntecedenteValorCriterio.
    /// </summary>
    public class PosicionExcluirAntecedenteValorCriterio
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? AntecedenteValorCriterioID { get; set; }

        public virtual AntecedenteValorCriterio AntecedenteValorCriterio { get; set; }
    }

    public class PosicionExcluirAntecedenteValorReferencia
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? AntecedenteValorReferenciaID { get; set; }

        public virtual AntecedenteValorReferencia AntecedenteValorReferencia { get; set; }
    }

    /// <summary>
    /// The entity property is typed ArancelAplicado and named the same, and the key is
    /// ArancelAplicadoID. Null in the key means no linked record.
    /// </summary>
    public class PosicionExcluirArancelAplicado
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ArancelAplicadoID { get; set; }

        public virtual ArancelAplicado ArancelAplicado { get; set; }
    }

    public class PosicionExcluirDumpingNCM
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? DumpingNCMID { get; set; }

        public virtual DumpingNCM DumpingNCM { get; set; }
    }

    public class PosicionExcluirExcepcionObservacion
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ExcepcionObservacionID { get; set; }

        public virtual ExcepcionObservacion ExcepcionObservacion { get; set; }
    }

    public class PosicionExcluirImpuestosInternos
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ImpuestosInternosID { get; set; }

        public virtual ImpuestosInternos ImpuestosInternos { get; set; }
    }

    /// <summary>
    /// The key property is named IVAID, which is the entity name IVA followed by ID. It is nullable
    /// like the others.
    /// </summary>
    public class PosicionExcluirIVA
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? IVAID { get; set; }

        public virtual IVA IVA { get; set; }
    }

    public class PosicionExcluirObservacionNCM
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ObservacionNCMID { get; set; }

        public virtual ObservacionNCM ObservacionNCM { get; set; }
    }

    public class PosicionExcluirResolucionClasificacion
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ResolucionClasificacionID { get; set; }

        /// <summary>
        /// The property is named ResolucionClasificacion, but its type is
        /// ResolucionClasificacionNCM. The key follows the property name, not the type name.
        /// </summary>
        public virtual ResolucionClasificacionNCM ResolucionClasificacion { get; set; }
    }

    public class PosicionExcluirValorCriterio
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ValorCriterioID { get; set; }

        /// <summary>
        /// The property is named ValorCriterio but typed ValorCriterioNCM. Its key,
        /// ValorCriterioID, follows the property name.
        /// </summary>
        public virtual ValorCriterioNCM ValorCriterio { get; set; }
    }

    public class PosicionExcluirValorReferencia
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ValorReferenciaID { get; set; }

        /// <summary>
        /// The property is named ValorReferencia but typed ValorReferenciaNCM. The key
        /// ValorReferenciaID is nullable, so this reference may be absent.
        /// </summary>
        public virtual ValorReferenciaNCM ValorReferencia { get; set; }
    }

    /// <summary>
    /// Matches PosicionExcluirAntecedenteArancelario field for field, including key name and entity
    /// type. The two classes share no base class or interface, so code handling both must treat
    /// them as separate types.
    /// </summary>
    public class PosicionIncluirAntecedenteArancelario
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? AntecedenteArancelarioID { get; set; }

        public virtual AntecedenteArancelarioNCM AntecedenteArancelarioNCM { get; set; }
    }

    public class PosicionIncluirAntecedenteValorCriterio
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? AntecedenteValorCriterioID { get; set; }

        public virtual AntecedenteValorCriterio AntecedenteValorCriterio { get; set; }
    }

    /// <summary>
    /// Mirrors PosicionExcluirAntecedenteValorReferencia. The key is AntecedenteValorReferenciaID
    /// and the entity type is AntecedenteValorReferencia.
    /// </summary>
    public class PosicionIncluirAntecedenteValorReferencia
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? AntecedenteValorReferenciaID { get; set; }

        public virtual AntecedenteValorReferencia AntecedenteValorReferencia { get; set; }
    }

    public class PosicionIncluirArancelAplicado
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ArancelAplicadoID { get; set; }

        public virtual ArancelAplicado ArancelAplicado { get; set; }
    }

    /// <summary>
    /// Mirrors PosicionExcluirDumpingNCM: an ID, a Posicion string, a nullable DumpingNCMID and a
    /// DumpingNCM reference.
    /// </summary>
    public class PosicionIncluirDumpingNCM
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? DumpingNCMID { get; set; }

        public virtual DumpingNCM DumpingNCM { get; set; }
    }

    public class PosicionIncluirExcepcionObservacion
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ExcepcionObservacionID { get; set; }

        public virtual ExcepcionObservacion ExcepcionObservacion { get; set; }
    }

    /// <summary>
    /// Mirrors PosicionExcluirImpuestosInternos. The entity type and property are both named
    /// ImpuestosInternos, with key ImpuestosInternosID.
    /// </summary>
    public class PosicionIncluirImpuestosInternos
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ImpuestosInternosID { get; set; }

        public virtual ImpuestosInternos ImpuestosInternos { get; set; }
    }

    public class PosicionIncluirIVA
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? IVAID { get; set; }

        public virtual IVA IVA { get; set; }
    }

    public class PosicionIncluirObservacionNCM
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ObservacionNCMID { get; set; }

        public virtual ObservacionNCM ObservacionNCM { get; set; }
    }

    /// <summary>
    /// As in the Excluir counterpart, the property ResolucionClasificacion holds a
    /// ResolucionClasificacionNCM. The key name follows the property rather than the type.
    /// </summary>
    public class PosicionIncluirResolucionClasificacion
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ResolucionClasificacionID { get; set; }

        public virtual ResolucionClasificacionNCM ResolucionClasificacion { get; set; }
    }

    public class PosicionIncluirValorCriterio
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ValorCriterioID { get; set; }

        public virtual ValorCriterioNCM ValorCriterio { get; set; }
    }

    /// <summary>
    /// Mirrors PosicionExcluirValorReferencia, with the property named ValorReferencia and typed
    /// ValorReferenciaNCM.
    /// </summary>
    public class PosicionIncluirValorReferencia
    {
        public int ID { get; set; }

        public string Posicion { get; set; }

        public int? ValorReferenciaID { get; set; }

        /// <summary>
        /// The key and this reference are independent auto-properties, so either can be null while
        /// the other is set.
        /// </summary>
        public virtual ValorReferenciaNCM ValorReferencia { get; set; }
    }
}
