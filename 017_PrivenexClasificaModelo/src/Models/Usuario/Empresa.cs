/*
 * Names a company and reaches its users through UserProfileEmpresa join records.
 */
using System;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models.Usuario
{
    public class Empresa
    {
        public int ID { get; set; }
        public String Nombre { get; set; }

        public virtual ICollection<UserProfileEmpresa> UsuarioEmpresa { get; set; }
    }
}
