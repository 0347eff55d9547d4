/*
 * Version identifiers, with LNA as the sole member, valued one.
 */
namespace Privenex.Clasifica.Modelo.Enums
{
    public enum VersionesEnum
    {
        LNA = 1
    }
}
