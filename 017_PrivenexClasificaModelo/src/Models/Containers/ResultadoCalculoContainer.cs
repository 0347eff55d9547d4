/*
 * Groups the filled containers of one calculation and links them to the user profile named by
 * UserId; the constructor starts the container list empty.
 */
using Privenex.Clasifica.Modelo.Models.Usuario;
using System.Collections.Generic;

namespace Privenex.Clasifica.Modelo.Models.Containers
{
    public class ResultadoCalculoContainer
    {
        public int ID { get; set; }

        public virtual ICollection<ContainerResultado> Containers { get; set; }

        public int UserId { get; set; }

        public virtual UserProfile Usuario { get; set; }

        public ResultadoCalculoContainer()
        {
            Containers = new List<ContainerResultado>();
        }
    }
}
