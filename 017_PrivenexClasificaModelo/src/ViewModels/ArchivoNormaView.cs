
/*
 * Names a file listed under a norm, with its Ruta and RutaImagen paths.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ArchivoNormaView
    {
        public string Nombre { get; set; }
        public string Ruta { get; set; }
        public string RutaImagen { get; set; }
    }
}
