using System.Collections.Generic;

namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Fallos de sumarios de clasificación
    /// </summary>
    public class FalloLista
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nro de Expediente según CANON
        /// </summary>
        public string NroExpediente { get; set; }
        /// <summary>
        /// Texto
        /// </summary>
        public string Texto { get; set; }
        /// <summary>
        /// Autos
        /// </summary>
        public string Autos { get; set; }
        /// <summary>
        /// Fecha
        /// </summary>
        public string Fecha { get; set; }
        /// <summary>
        /// Tribunal
        /// </summary>
        public string Tribunal { get; set; }
        /// <summary>
        /// Sala
        /// </summary>
        public string Sala { get; set; }
        /// <summary>
        /// Resumenes
        /// </summary>
        public List<ClaveValor> Resumenes { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public FalloLista()
        {
            // Starts empty so a ruling with no summaries needs no null check. Entries are key and
            // text pairs.
            Resumenes = new List<ClaveValor>();
        }
    }

    /// <summary>
    /// Fallos de sumarios de clasificación
    /// </summary>
    public class FalloView
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nro de Expediente según CANON
        /// </summary>
        public string NroExpediente { get; set; }
        /// <summary>
        /// Texto
        /// </summary>
        public string Texto { get; set; }
        /// <summary>
        /// Autos
        /// </summary>
        public string Autos { get; set; }
        /// <summary>
        /// Fecha
        /// </summary>
        public string Fecha { get; set; }
        /// <summary>
        /// Tribunal
        /// </summary>
        public string Tribunal { get; set; }
        /// <summary>
        /// Sala
        /// </summary>
        public string Sala { get; set; }
        /// <summary>
        /// Resumenes
        /// </summary>
        public List<string> Resumenes { get; set; }
        /// <summary>
        /// Chequeado
        /// </summary>
        public bool Chequeado { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public FalloView() 
        {
            // Unlike FalloLista, the summaries here are plain strings without IDs, and the list
            // starts empty.
            Resumenes = new List<string>();
        }
    }

    /// <summary>
    /// Fallos de sumarios de clasificación
    /// </summary>
    public class FalloViewLista
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nro de Expediente según CANON
        /// </summary>
        public string NroExpediente { get; set; }
        /// <summary>
        /// Fecha
        /// </summary>
        public string Fecha { get; set; }
        /// <summary>
        /// Tribunal
        /// </summary>
        public string Tribunal { get; set; }
        /// <summary>
        /// Sala
        /// </summary>
        public string Sala { get; set; }
        /// <summary>
        /// Resumenes
        /// </summary>
        public List<ClaveValor> Resumenes { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public FalloViewLista()
        {
            // The summary list starts empty, so rows without summaries are still iterable.
            Resumenes = new List<ClaveValor>();
        }
    }

    /// <summary>
    /// Lista de Fallos
    /// </summary>
    public class ListaFallos
    {
        /// <summary>
        /// Lista de Fallos
        /// </summary>
        public List<FalloViewLista> Fallos { get; set; }
        /// <summary>
        /// Cantidad de Registros
        /// </summary>
        public int CantidadRegistros { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public ListaFallos()
        {
            // The list starts empty. CantidadRegistros is the total for paging and can exceed
            // Fallos.Count.
            Fallos = new List<FalloViewLista>();
        }
    }
}
