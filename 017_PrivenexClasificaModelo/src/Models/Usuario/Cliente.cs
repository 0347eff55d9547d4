/*
 * Holds a client's CUIT, name and address, reaching users and client roles through join records.
 * ToView copies only the four scalar fields, so neither collection appears in the view.
 */
using Privenex.Clasifica.Modelo.ViewModels.Usuario;
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class Cliente
    {
        public int ID { get; set; }
        public String CUIT { get; set; }
        public String Nombre { get; set; }
        public String Direccion { get; set; }

        public virtual ICollection<UserProfileCliente> UsuarioCliente { get; set; }
        public virtual ICollection<ClienteRolCliente> RolesCliente { get; set; }

        public ClienteView ToView()
        {
            return new ClienteView() { ID = ID, CUIT = CUIT, Direccion = Direccion, Nombre = Nombre };
        }
    }
}
