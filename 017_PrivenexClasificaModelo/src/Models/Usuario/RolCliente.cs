/*
 * Names a client role; clients reach it through ClienteRolCliente join records.
 */
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class RolCliente
    {
        public int ID { get; set; }
        public String Nombre { get; set; }

        public virtual ICollection<ClienteRolCliente> Clientes { get; set; }
    }
}
