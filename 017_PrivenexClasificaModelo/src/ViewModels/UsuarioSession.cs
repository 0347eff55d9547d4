/*
 * Bundles a user's UserProfile with role names; Roles is null until it is assigned.
 */
using Privenex.Clasifica.Modelo.Models.Usuario;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class UsuarioSession
    {
        public UserProfile Usuario { get; set; }
        public List<string> Roles { get; set; }
    }
}
