namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Modelo de contacto de chat
    /// </summary>
    public class ContactoView
    {
        /// <summary>
        /// Nombre de Usuario
        /// </summary>
        public string Usuario { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Estdo de conexión
        /// </summary>
        public bool Conectado { get; set; }
        /// <summary>
        /// Cantidad de mensajes sin leer
        /// </summary>
        public int CantidadMensajesSinLeer { get; set; }
    }
}
