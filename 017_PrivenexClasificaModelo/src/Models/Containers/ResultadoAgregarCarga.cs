namespace Privenex.Clasifica.Modelo.Models.Containers
{
    /// <summary>
    /// The outcome of trying to add one load to a container.
    /// </summary>
    public class ResultadoAgregarCarga
    {
        /// <summary>
        /// La carga soporta el peso de todas las que tiene encima (si tiene)
        /// </summary>
        public bool SoportaPeso { get; set; }

        /// <summary>
        /// Indica que la carga pudo ser agregada al container
        /// </summary>
        public bool Agregada { get; set; }
    }
}
