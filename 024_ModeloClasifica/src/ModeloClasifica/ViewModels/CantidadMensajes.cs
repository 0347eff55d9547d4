namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Modelo de cantidad de mensajes de usuario de chat
    /// </summary>
    public class CantidadMensajes
    {
        /// <summary>
        /// Cantidad de mensajes sin leer
        /// </summary>
        public int Cantidad { get; set; }
    }
}
