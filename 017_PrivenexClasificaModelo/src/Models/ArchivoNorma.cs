/*
 * Entity for a stored file with a name and a path. Normas lists the Norma rows it belongs to and
 * is the other side of Norma.Archivos.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data.Entity;
using Privenex.Clasifica.Modelo.Models.Intelligence.Modificaciones;
using Privenex.Clasifica.Modelo.Models.Usuario;

namespace Privenex.Clasifica.Modelo.Models
{
    public class ArchivoNorma
    {
        public int ID { get; set; }
        public string Nombre { get; set; }
        public string Ruta { get; set; }

        public virtual ICollection<Norma> Normas { get; set; }
    }
}
