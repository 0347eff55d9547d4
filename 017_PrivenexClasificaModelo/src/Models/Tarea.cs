/*
 * Records a task with a description, an optional module and priority, optional creation and finish
 * dates, a finished flag, and two required users: the creator and the person responsible.
 */
using Privenex.Clasifica.Modelo.Models.Usuario;
using System;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Tarea
    {
        public int ID { get; set; }

        public String Descripcion { get; set; }

        public int? ModuloID { get; set; }

        public virtual Modulo Modulo { get; set; }

        public int? PrioridadID { get; set; }

        public virtual Prioridad Prioridad { get; set; }

        public DateTime? FechaCreacion { get; set; }

        public DateTime? FechaTerminada { get; set; }

        public Boolean Terminada { get; set; }

        public int UserIdCreacion { get; set; }
        /// <summary>
        /// Both links point to UserProfile, so each ForeignKey attribute names the id property
        /// behind its own navigation and keeps the two from being confused.
        /// </summary>
        [System.ComponentModel.DataAnnotations.Schema.ForeignKey("UserIdCreacion")]
        public virtual UserProfile UsuarioCreacion { get; set; }

        public int UserIdResponsable { get; set; }
        [System.ComponentModel.DataAnnotations.Schema.ForeignKey("UserIdResponsable")]
        public virtual UserProfile UsuarioResponsable { get; set; }
    }
}
