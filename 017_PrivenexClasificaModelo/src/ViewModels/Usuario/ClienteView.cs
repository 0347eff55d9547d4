namespace Privenex.Clasifica.Modelo.ViewModels.Usuario
{
    /// <summary>
    /// Client view: the scalar fields Cliente.ToView carries.
    /// </summary>
    public class ClienteView
    {
        public int ID { get; set; }
        public string CUIT { get; set; }
        public string Nombre { get; set; }
        public string Direccion { get; set; }
    }
}
