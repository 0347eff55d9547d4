/*
 * Entity pointing to an item through a bare ReferenciaID key with no navigation of its own, typed
 * by the TipoElemento in Tipo. Carpeta is not virtual, so Entity Framework proxies will not
 * lazy-load it.
 */
using Privenex.Clasifica.Modelo.Models.Intelligence;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;
using Privenex.Clasifica.Modelo.Models.Usuario;
using Privenex.Clasifica.Modelo.ViewModels;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;

namespace Privenex.Clasifica.Modelo.Models
{
    public class Elemento
    {
        public int ID { get; set; }

        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }

        public int ReferenciaID { get; set; }
        public TipoElemento Tipo { get; set; }

        public Carpeta Carpeta { get; set; }
    }
}
