/*
 * Links one export cost record to an optional user and an optional folder, with the time it was
 * added; the nullable UserId and CarpetaID let either link be absent.
 */
using Privenex.Clasifica.Modelo.Models.Costos;
using Privenex.Clasifica.Modelo.Models.Usuario;
using System;

namespace Privenex.Clasifica.Modelo.Models.Maletin
{
    public class MaletinCostosExportacion
    {
        public int ID { get; set; }

        public int? UserId { get; set; }
        public virtual UserProfile Usuario { get; set; }

        public int CostosExportacionID { get; set; }
        public virtual CostosExportacion CostosExportacion { get; set; }

        public int? CarpetaID { get; set; }
        public virtual Carpeta Carpeta { get; set; }
        public DateTime FechaAgregado { get; set; }
    }
}
