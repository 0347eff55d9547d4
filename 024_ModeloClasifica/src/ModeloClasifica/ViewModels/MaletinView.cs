namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Carpeta de Maletín
    /// </summary>
    public class CarpetaView
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
    }

    /// <summary>
    /// Elemento de Maletín
    /// </summary>
    public class ElementoMaletin
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Id del Elemento
        /// </summary>
        public string VinculoID { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Fecha de Agregado a Maletín
        /// </summary>
        public string FechaAgregado { get; set; }
        /// <summary>
        /// Tipo de Elemento
        /// </summary>
        public string Tipo { get; set; } 
    }
}
