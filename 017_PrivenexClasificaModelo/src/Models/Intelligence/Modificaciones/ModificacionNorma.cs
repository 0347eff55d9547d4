/*
 * Records that a user modified a Norma at a given time, with required keys for both the norm and
 * the user.
 */
using ModeloBase = Privenex.Clasifica.Modelo;
using System;

namespace Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones
{
    public class ModificacionNorma
    {
        public int ID { get; set; }

        public int NormaID { get; set; }
        public virtual Norma Norma { get; set; }

        public int UserId { get; set; }
        public virtual Usuario.UserProfile Usuario { get; set; }

        public DateTime Fecha { get; set; }
    }


}
