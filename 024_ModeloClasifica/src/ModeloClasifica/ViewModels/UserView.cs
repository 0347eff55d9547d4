using System;
using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Acceso
    /// </summary>
    public class AccesoView {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Controlador
        /// </summary>
        public string Controlador { get; set; }
        /// <summary>
        /// Acción
        /// </summary>
        public string Accion { get; set; }
        /// <summary>
        /// Plataforma
        /// </summary>
        public string Plataforma { get; set; }
        /// <summary>
        /// Fecha
        /// </summary>
        public DateTime Fecha { get; set; }
        /// <summary>
        /// Id de Usuario
        /// </summary>
        public string UsuarioID { get; set; }
        /// <summary>
        /// Nombre de Usuario
        /// </summary>
        public string NombreUsuario { get; set; }
        /// <summary>
        /// Apellido de Usuario
        /// </summary>
        public string ApellidoUsuario { get; set; }
        /// <summary>
        /// Nombre de Usuario
        /// </summary>
        public string Usuario { get; set; }
    }


    /// <summary>
    /// Norma y cantidad de accesos
    /// </summary>
    public class AccesoNormaListaView {
        /// <summary>
        /// Lista de Normas/Accesos
        /// </summary>
        public List<AccesoNormaView> Accesos { get; set; }
        /// <summary>
        /// Cantidad de registros
        /// </summary>
        public int CantidadRegistros { get; set; }

        /// <summary>
        /// The list starts empty so a page with no accesses is still iterable. CantidadRegistros
        /// holds the total count for paging.
        /// </summary>
        public AccesoNormaListaView() {
            Accesos = new List<AccesoNormaView>();
        }
    }


    /// <summary>
    /// Norma y cantidad de accesos
    /// </summary>
    public class AccesoNormaView {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Id de Norma
        /// </summary>
        public int IDNorma { get; set; }
        /// <summary>
        /// Norma
        /// </summary>
        public string Norma { get; set; }
        /// <summary>
        /// Fecha de acceso
        /// </summary>
        public string Fecha { get; set; }
    }


    /// <summary>
    /// Chequeos de posiciones NCM
    /// </summary>
    public class ChequeoPosicionNCMView {
        /// <summary>
        /// Id de chequeo
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nombre de usuario
        /// </summary>
        public string UsuarioID { get; set; }
        /// <summary>
        /// Fecha de chequeo
        /// </summary>
        public DateTime? Fecha { get; set; }
        /// <summary>
        /// Chequeo de Aranceles de Importación
        /// </summary>
        public bool ArancelesImportacion { get; set; }
        /// <summary>
        /// Chequeo de Aranceles de Exportación
        /// </summary>
        public bool ArancelesExportacion { get; set; }
        /// <summary>
        /// Chequeo de Observaciones de Importación
        /// </summary>
        public bool ObservacionesImportacion { get; set; }
        /// <summary>
        /// Chequeo de Observaciones de Exportación
        /// </summary>
        public bool ObservacionesExportacion { get; set; }
        /// <summary>
        /// Chequeo de Valores de Criterio
        /// </summary>
        public bool ValoresCriterio { get; set; }
        /// <summary>
        /// Chequeo de Fallos de Clasificación
        /// </summary>
        public bool ValoresReferencia { get; set; }
    }

    /// <summary>
    /// Normas visitadas
    /// </summary>
    public class NormasVisitadas
    {
        /// <summary>
        /// Id
        /// </summary>
        public int NormaID { get; set; }
        /// <summary>
        /// Norma
        /// </summary>
        public string Norma { get; set; }
        /// <summary>
        /// Cantidad de accesos
        /// </summary>
        public int Cantidad { get; set; }
    }
}
