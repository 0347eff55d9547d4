using System.Drawing;

namespace BusquedaExtra.Properties
{
    /// <summary>The toolbar images of the edit dialogs: blank 32x32 placeholders (the original images are not in the repo).</summary>
    internal static class Resources
    {
        internal static Bitmap Agregar_32 => new Bitmap(32, 32);
        internal static Bitmap Borrar_32 => new Bitmap(32, 32);
        internal static Bitmap Actualizar_32 => new Bitmap(32, 32);
        internal static Bitmap Select_32 => new Bitmap(32, 32);
        internal static Bitmap Salir_32 => new Bitmap(32, 32);
        internal static Bitmap Open_32 => new Bitmap(32, 32);
    }
}
