/*
 * Seven email template kinds with explicit values one to seven, General through GeneralPie.
 */
namespace Privenex.Clasifica.Modelo.Enums
{
    public enum EmailEnviarPlantillaEnum
    {
        General = 1,
        Legislacion = 2,
        PosicionNCM =  3,
        PresupuestoImportacion = 4,
        PresupuestoExportacion = 5,
        Fallo = 6,
        GeneralPie = 7
        
    }
}
