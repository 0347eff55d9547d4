using System;

namespace Privenex.CargaMasiva.Net.DAL.Entities
{
    /// <summary>An article as a search result: what the dialogs opened on it read.</summary>
    public interface Icarticulos_vista_resultado
    {
        string IdCatalogo { get; set; }
        string IDARTICULO { get; set; }
        string ncm { get; set; }
        string descripcion { get; set; }
        string ncm_catalogo { get; set; }
        string descripcion_catalogo { get; set; }
        bool Existe_en_Catalogo { get; set; }
    }

    /// <summary>An annex description of an article.</summary>
    public interface IDescripcion_Anexos_vista
    {
        string IdCatalogo { get; set; }
        string IdArticulo { get; set; }
        string Descripcion_Anexo { get; set; }
    }

    /// <summary>Row of IdArticulo_Anexo: another article code an article is known by.</summary>
    public class IdArticulo_Anexos
    {
        public string IdCatalogo { get; set; }
        public string IdArticulo { get; set; }
        public string IdArticulo_Anexo { get; set; }
    }

    /// <summary>Row of PAIS.</summary>
    public class PAIS
    {
        public string id { get; set; }
        public string descripcion { get; set; }
    }

    /// <summary>Row of mapeo_pais: a country name used outside mapped to its PAIS id.</summary>
    public class mapeo_pais
    {
        public string idPais { get; set; }
        public string Pais_Externo { get; set; }
    }

    /// <summary>Row of unidades.</summary>
    public class Unidad
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public string Simple { get; set; }
    }

    /// <summary>A tariff position of ncm (dotted code and description).</summary>
    public class PosicionArancelaria
    {
        public string Posicion { get; set; }
        public string Descripcion { get; set; }
    }

    /// <summary>A suffix a tariff position asks for (code and detail).</summary>
    public class Sufijo
    {
        public string Codigo { get; set; }
        public string Detalle { get; set; }
    }

    /// <summary>A despacho of the history (sp_Consulta_Operaciones_Sel), in the grid's column order.</summary>
    public class INFO_DESPACHOS
    {
        public string DESPACHO { get; set; }
        public string DESTINACION { get; set; }
        public string IDENTIFICADOR_PROPIO { get; set; }
        public string COMPRADOR_VENDEDOR { get; set; }
        public string CUIT_IMPO_EXPO { get; set; }
        public string DIVISA_FOB { get; set; }
        public string MONTO_FOB { get; set; }
        public string PESO_BRUTO_BULTOS { get; set; }
        public DateTime FECHA_OFICIALIZACION { get; set; }
        public string ESTADO_DESPACHO { get; set; }
        public string RESPONSABLE { get; set; }
        public string NOTAS { get; set; }
        public string Identificador_Externo { get; set; }
    }

    public enum TipoActualizacion
    {
        Adicionar,
        Actualizar,
        Eliminar
    }
}

namespace BusquedaExtra.Entities
{
    /// <summary>An extra information item (informacion) and its value for an article (articulo_informacion).</summary>
    public class informacionComp
    {
        public string id { get; set; }
        public string descripcion { get; set; }
        public string valor { get; set; }
    }
}
