/*
 * Groups nine nullable float values under short names; a null value marks one that is absent,
 * which is kept distinct from zero.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ArancelesView
    {
        public float? AEC {get;set;}
        public float? DIE {get;set;}
        public float? DII { get; set; }
        public float? DIEM { get; set; }
        public float? TE { get; set; }
        public float? DE { get; set; }
        public float? RE { get; set; }
        public float? RI { get; set; }
        public float? DEI { get; set; }
    }
}
