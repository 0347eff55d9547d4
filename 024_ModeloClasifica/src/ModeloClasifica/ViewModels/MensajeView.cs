namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Modelo de texto de mensaje para chat
    /// </summary>
    public class MensajeView
    {
        /// <summary>
        /// Id de mensaje
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nombre de Usuario
        /// </summary>
        public string Usuario { get; set; }        
        /// <summary>
        /// Texto del mensaje
        /// </summary>
        public string Texto { get; set; }
        /// <summary>
        /// Fecha de envío
        /// </summary>
        public string Fecha { get; set; }
    }
}
