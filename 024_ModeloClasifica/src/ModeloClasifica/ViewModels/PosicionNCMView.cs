using System;
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Aranceles de las posiciones de la NCM
    /// </summary>
    public class ArancelesView 
    {
        /// <summary>
        /// AEC
        /// </summary>
        public float? AEC { get; set; }
        /// <summary>
        /// DIE
        /// </summary>
        public float? DIE { get; set; }
        /// <summary>
        /// DII
        /// </summary>
        public float? DII { get; set; }
        /// <summary>
        /// DIEM
        /// </summary>
        public float? DIEM { get; set; }
        /// <summary>
        /// TE
        /// </summary>
        public float? TE { get; set; }
        /// <summary>
        /// DE
        /// </summary>
        public float? DE { get; set; }
        /// <summary>
        /// RE
        /// </summary>
        public float? RE { get; set; }
        /// <summary>
        /// RI
        /// </summary>
        public float? RI { get; set; }
        /// <summary>
        /// DEI
        /// </summary>
        public float? DEI { get; set; }
    }

    /// <summary>
    /// Arancel de las posiciones de la NCM de Importación y Exportación
    /// </summary>
    public class ArancelView 
    {
        /// <summary>
        /// Valor del arancel
        /// </summary>
        public float Valor { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Descripción
        /// </summary>
        public string Descripcion { get; set; }
        /// <summary>
        /// Unidad de Medida
        /// </summary>
        public string Unidad { get; set; }
        /// <summary>
        /// Importación o Exportación
        /// </summary>
        public string Ambito { get;set; } 
        /// <summary>
        /// Tipo de Arancel
        /// </summary>
        public string Tipo { get; set; }
    }

    /// <summary>
    /// Antidumping NCM
    /// </summary>
    public class DumpingNCMView
    {
        /// <summary>
        /// Identificador
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// País
        /// </summary>
        public ClaveValor Pais { get; set; }
        /// <summary>
        /// Antidumping
        /// </summary>
        public string DerechoAntidumping { get; set; }
        /// <summary>
        /// Estado
        /// </summary>
        public string Estado { get; set; }
        /// <summary>
        /// Vencimiento
        /// </summary>
        public DateTime? Vencimiento { get; set; }
        /// <summary>
        /// Normas
        /// </summary>
        public List<ClaveValor> Normas { get; set; }
        /// <summary>
        /// Texto
        /// </summary>
        public string Texto { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public DumpingNCMView() {
            // Starts empty so a measure with no related norms needs no null check.
            Normas = new List<ClaveValor>();
            // Pais is created with ID 0 and a null Valor. A caller that does not fill it gets that
            // empty pair rather than null.
            Pais = new ClaveValor();
        }
    }

    /// <summary>
    /// Impuestos Internos NCM
    /// </summary>
    public class ImpuestosInternosView {
        /// <summary>
        /// Identificador
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Descripción
        /// </summary>
        public string Descripcion { get; set; }
        /// <summary>
        /// Tasa Efectiva
        /// </summary>
        public double TasaEfectiva { get; set; }
        /// <summary>
        /// Tasa Nominal
        /// </summary>
        public double TasaNominal { get; set; }
        /// <summary>
        /// Descripción de tasas
        /// </summary>
        public string DescripcionTasas { get; set; }
        /// <summary>
        /// Normas
        /// </summary>
        public List<ClaveValor> Normas { get; set; }
        /// <summary>
        /// Texto
        /// </summary>
        public string Texto { get; set; }
        /// <summary>
        /// Constructor
        /// </summary>
        public ImpuestosInternosView() {
            // The list is created up front so an internal tax with no norms exposes an empty list.
            Normas = new List<ClaveValor>();
        }
    }

    /// <summary>
    /// Lista de Posiciones NCM
    /// </summary>
    public class ListaPosicionesNCM
    {
        /// <summary>
        /// Lista de Posiciones NCM
        /// </summary>
        public List<PosicionNCMViewLista> Posiciones { get; set; }
        /// <summary>
        /// Cantidad de Registros
        /// </summary>
        public int CantidadRegistros { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public ListaPosicionesNCM()
        {
            // CantidadRegistros is the total across all pages. It can exceed Posiciones.Count when
            // only one page is loaded.
            Posiciones = new List<PosicionNCMViewLista>();
        }
    }

    /// <summary>
    /// Observaciones a posiciones NCM
    /// </summary>
    public class ObservacionView
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Ambito de Observación(Importación o Exportación)
        /// </summary>
        public string Ambito { get; set; }
        /// <summary>
        /// Rubro de Observación
        /// </summary>
        public string Rubro { get; set; }
        /// <summary>
        /// Resumen
        /// </summary>
        public string Resumen { get; set; }
        /// <summary>
        /// Texto de Observación
        /// </summary>
        public string Texto { get; set; }
        /// <summary>
        /// Normas
        /// </summary>
        public List<ClaveValor> Normas { get; set; }
        /// <summary>
        /// Posiciones
        /// </summary>
        public List<PosicionNCMView> Posiciones { get; set; }
        /// <summary>
        /// Excepciones
        /// </summary>
        public List<ExcepcionView> Excepciones { get; set; }
        
        /// <summary>
        /// Constructor
        /// </summary>
        public ObservacionView() {
            // All three collections are created here, so an observation with no norms, positions
            // or exceptions has empty lists. The extra semicolon is an empty statement and has no
            // effect.
            Normas = new List<ClaveValor>(); ;
            Posiciones = new List<PosicionNCMView>();
            Excepciones = new List<ExcepcionView>();
        }
    }

    /// <summary>
    /// Groups the tariffs of one position. It has no constructor, so both properties start null.
    /// </summary>
    public class PosicionAranceles 
    {
        public String Posicion { get; set; }
        /// <summary>
        /// Uses the Arancel type from Models, not ArancelView. This list is null until it is
        /// assigned.
        /// </summary>
        public List<Arancel> Aranceles { get; set; }
    }

    /// <summary>
    /// Posición NCM para menú lateral
    /// </summary>
    public class PosicionNCMViewLista
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Posición
        /// </summary>
        public string Posicion { get; set; }
        /// <summary>
        /// Texto
        /// </summary>
        public string Texto { get; set; }
    }

    /// <summary>
    /// Resolución de clasificación
    /// </summary>
    public class ResolucionClasificacionView
    {
        /// <summary>
        /// Identificador
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Ley o Norma relacionada
        /// </summary>
        public ClaveValor Norma { get; set; }
        /// <summary>
        /// Texto de resolución
        /// </summary>
        public string Texto { get; set; }
        /// <summary>
        /// Posición relacionadas
        /// </summary>
        public string Posicion { get; set; }
        /// <summary>
        /// Fecha de publicación
        /// </summary>
        public string Fecha { get; set; }
        /// <summary>
        /// Criterio de classificación
        /// </summary>
        public string CriterioClasificacion { get; set; }
        /// <summary>
        /// Versión
        /// </summary>
        public string Version { get; set; }
        /// <summary>
        /// Equivalencia con 2002
        /// </summary>
        public string Equivalencia2002 { get; set; }
        /// <summary>
        /// Chequeada por el usuario
        /// </summary>
        public bool Chequeado { get; set; }
        /// <summary>
        /// Posiciones que no aplica
        /// </summary>
        public string PosicionesExcluir { get; set; }
    }
}
