/*
 * Two client roles: ImportadorExportador is one, CompradorVendedor is two.
 */
namespace Privenex.Clasifica.Modelo.Enums
{
    public enum RolClienteEnum
    {
        ImportadorExportador = 1,
        CompradorVendedor = 2
    }
}
