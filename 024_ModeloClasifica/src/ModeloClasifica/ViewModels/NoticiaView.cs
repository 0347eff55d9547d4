namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Noticia de lista
    /// </summary>
    public class NoticiaListaView
    {
        /// <summary>
        /// Id de noticia
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Fecha de publicación
        /// </summary>
        public string Fecha { get; set; }
        /// <summary>
        /// Título
        /// </summary>
        public string Titulo { get; set; }
    }

    /// <summary>
    /// Noticia para vista
    /// </summary>
    public class NoticiaView
    {
        /// <summary>
        /// Fecha de publicación
        /// </summary>
        public string Fecha { get; set; }
        /// <summary>
        /// Fuente
        /// </summary>
        public string Fuente { get; set; }
        /// <summary>
        /// Texo de noticia
        /// </summary>
        public string Texto { get; set; }
    }
}
