namespace Modelo.ViewModels
{
    /// <summary>
    /// Capítulos de la NCM
    /// </summary>
    public class CapituloView
    {
        /// <summary>
        /// Número de Capítulo de la NCM
        /// </summary>
        public string Numero { get; set; }
        /// <summary>
        /// Título del capítulo
        /// </summary>
        public string Titulo { get; set; }
        /// <summary>
        /// Nota Legal del Capítulo
        /// </summary>
        public string NotaLegal { get; set; }
        /// <summary>
        /// Nota Explicativa del Capítulo
        /// </summary>
        public string NotaExplicativa { get; set; }
    }
}
