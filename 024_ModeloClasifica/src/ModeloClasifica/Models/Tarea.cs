/*
 * Task record with a description, optional Modulo and Prioridad links, nullable creation and
 * finish dates, a Terminada flag, and creator and responsible users stored as plain strings.
 */
using System;

namespace ModeloClasifica.Models
{
    public class Tarea
    {
        public int ID { get; set; }
        public string Descripcion { get; set; }
        public int? ModuloID { get; set; }
        public virtual Modulo Modulo { get; set; }
        public int? PrioridadID { get; set; }
        public virtual Prioridad Prioridad { get; set; }
        public DateTime? FechaCreacion { get; set; }
        public DateTime? FechaTerminada { get; set; }
        public bool Terminada { get; set; }
        public string UsuarioCreacion { get; set; }
        public string UsuarioResponsable { get; set; }
    }
}
