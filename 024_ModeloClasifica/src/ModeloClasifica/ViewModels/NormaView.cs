using System;
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// File attached to a norm. It has no constructor, so all paths start null.
    /// </summary>
    public class ArchivoNormaView
    {
        /// <summary>
        /// Nombre del Archivo
        /// </summary>
        public String Nombre { get; set; }
        /// <summary>
        /// Ruta del Archivo en Servidor
        /// </summary>
        public String Ruta { get; set; }
        /// <summary>
        /// Kept apart from Ruta. Nothing here ties the two paths together.
        /// </summary>
        public String RutaImagen { get; set; }
    }

    /// <summary>
    /// Grupos de Países de una Norma
    /// </summary>
    public class GrupoPaisNormaView
    {
        /// <summary>
        /// Norma relacionada
        /// </summary>
        public ClaveValor Norma { get; set; }
        /// <summary>
        /// Grupos de Norma
        /// </summary>
        public List<GrupoView> Grupos { get; set; }
        /// <summary>
        /// Constructor
        /// </summary>
        public GrupoPaisNormaView()
        {
            // The list starts empty, so getGrupos returns an empty string for a norm without
            // groups.
            Grupos = new List<GrupoView>();
        }

        /// <summary>
        /// Obtiene los grupos
        /// </summary>
        /// <returns></returns>
        public String getGrupos()
        {
            // Builds a comma-separated list with no space after the comma. For example, groups 1
            // and 3 give "Grupo 1,Grupo 3".
            String grupos = "";
            foreach (GrupoView g in Grupos)
            {
                // The empty accumulator marks the first entry, so no leading comma is written.
                // Groups are listed in list order, duplicates included.
                if (grupos == "")
                {
                    grupos += "Grupo " + g.Numero;
                }
                else
                {
                    // Each later group is prefixed with a comma so the result has no trailing
                    // separator.
                    grupos += ",Grupo " + g.Numero;
                }
            }
            // Returns an empty string, not null, when there are no groups.
            return grupos;
        }
    }

    /// <summary>
    /// Lista de Normas
    /// </summary>
    public class ListaNormas
    {
        /// <summary>
        /// Lista de Normas
        /// </summary>
        public List<NormaViewLista> Normas { get; set; }
        /// <summary>
        /// Cantidad de Registros
        /// </summary>
        public int CantidadRegistros { get; set; }

        /// <summary>
        /// Normas starts empty. CantidadRegistros is the total across all pages.
        /// </summary>
        public ListaNormas()
        {
            Normas = new List<NormaViewLista>();
        }
    }


    /// <summary>
    /// Normas
    /// </summary>
    public class NormaView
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
        /// Fecha de Publicación
        /// </summary>
        public string Fecha { get; set; }
        /// <summary>
        /// Título
        /// </summary>
        public string Titulo { get; set; }
        /// <summary>
        /// Estado
        /// </summary>
        public string Estado { get; set; }
        /// <summary>
        /// Organismo
        /// </summary>
        public string Organismo { get; set; }
        /// <summary>
        /// Texto
        /// </summary>
        public string Texto { get; set; }
        /// <summary>
        /// Normas Mencionadas
        /// </summary>
        public List<ClaveValor> Mencionadas { get; set; }
        /// <summary>
        /// Normas Modificadas
        /// </summary>
        public List<ClaveValor> Modificadas { get; set; }
        /// <summary>
        /// Normas Derogadas
        /// </summary>
        public List<ClaveValor> Derogadas { get; set; }
        /// <summary>
        /// Normas de Protocolo
        /// </summary>
        public List<ClaveValor> Protocolos { get; set; }
        /// <summary>
        /// Normas de Protocolos Adicionales
        /// </summary>
        public List<ClaveValor> ProtocolosAdicionales { get; set; }
        /// <summary>
        /// Normas de Adhesión a Protocolo
        /// </summary>
        public List<ClaveValor> ProtocolosAdhesion { get; set; }
        /// <summary>
        /// Normas de Apéndice
        /// </summary>
        public List<ClaveValor> Apendices { get; set; }
        /// <summary>
        /// Normas Rectificadas
        /// </summary>
        public List<ClaveValor> Rectificados { get; set; }
        /// <summary>
        /// Actas de Rectificación
        /// </summary>
        public List<ClaveValor> ActasRectificacion { get; set; }
        /// <summary>
        /// Anexos
        /// </summary>
        public List<ClaveValor> Anexos { get; set; }        
        /// <summary>
        /// Normas que modifican
        /// </summary>
        public List<ClaveValor> ModificadaPor { get; set; }
        /// <summary>
        /// Normas que derogan
        /// </summary>
        public List<ClaveValor> DerogadaPor { get; set; }
        /// <summary>
        /// Mencionado por
        /// </summary>
        public List<ClaveValor> MencionadaPor { get; set; }
        /// <summary>
        /// Archivos
        /// </summary>
        public List<ArchivoNormaView> Archivos { get; set; }
        /// <summary>
        /// Chequeada por el Usuario
        /// </summary>
        public bool Chequeada { get; set; }
        /// <summary>
        /// Nota
        /// </summary>
        public ClaveValor Nota { get; set; }
        /// <summary>
        /// Constructor
        /// </summary>
        public NormaView()
        {
            // Every relation list is created here, so a norm with no links of a given kind shows
            // an empty list rather than null.
            Mencionadas = new List<ClaveValor>();
            Modificadas = new List<ClaveValor>();
            Derogadas = new List<ClaveValor>();
            Anexos = new List<ClaveValor>();
            Protocolos = new List<ClaveValor>();
            ProtocolosAdicionales = new List<ClaveValor>();
            ProtocolosAdhesion = new List<ClaveValor>();
            Apendices = new List<ClaveValor>();
            Rectificados = new List<ClaveValor>();
            ActasRectificacion = new List<ClaveValor>();
            ModificadaPor = new List<ClaveValor>();
            DerogadaPor = new List<ClaveValor>();
            MencionadaPor = new List<ClaveValor>();
            Archivos = new List<ArchivoNormaView>();
            // Nota starts as an empty pair with ID 0 and a null Valor, not null, so reading
            // Nota.Valor does not throw.
            Nota = new ClaveValor();
        }
    }

    /// <summary>
    /// Lista de Normas
    /// </summary>
    public class NormaViewLista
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
        /// Título
        /// </summary>
        public string Titulo { get; set; }
        /// <summary>
        /// Estado
        /// </summary>
        public string Estado { get; set; }
        /// <summary>
        /// Organismo
        /// </summary>
        public string Organismo { get; set; }
        /// <summary>
        /// Fecha de Publicación
        /// </summary>
        public string FechaPublicacion { get; set; }
    }
}
