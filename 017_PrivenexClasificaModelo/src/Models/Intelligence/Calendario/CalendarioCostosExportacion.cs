/*
 * A user's calendar entry tied to one export cost budget, holding a date, comments, an alert flag
 * and a load time. ToView splits Fecha into year, month and day and builds a link to that budget.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence.Calendario
{
    using System;
    using Privenex.Clasifica.Modelo.ViewModels.Intelligence.Calendario;

    public class CalendarioCostosExportacion
    {
        /// <summary>
        /// Entries start with the alert enabled and are stamped with the time of construction.
        /// </summary>
        public CalendarioCostosExportacion()
        {
            ActivarAlerta = true;
            FechaCarga = DateTime.Now;
        }

        public int ID { get; set; }

        public DateTime Fecha { get; set; }

        public int UserId { get; set; }
        public virtual Usuario.UserProfile Usuario { get; set; }

        public int CostosExportacionID { get; set; }
        public Costos.CostosExportacion CostosExportacion { get; set; }

        public bool ActivarAlerta { get; set; }

        public string Comentarios { get; set; }

        public DateTime FechaCarga { get; set; }
        
        /// <summary>
        /// CostosExportacion must be populated before this call, because its Nombre is read. For a
        /// CostosExportacionID of 42, the URL is
        /// /PresupuestoExportacion/Index?PresupuestoExportacionID=42.
        /// </summary>
        public CalendarioView ToView()
        {
            return new CalendarioView
            {
                Año = Fecha.Year,
                Mes = Fecha.Month,
                Dia = Fecha.Day,
                Descripcion = Comentarios,
                Tipo = CalendarioView.TipoCalendario.CostosExportacion,
                ObjetoID = CostosExportacionID,
                Nombre = CostosExportacion.Nombre,
                URL = "/PresupuestoExportacion/Index?PresupuestoExportacionID=" + CostosExportacionID
            };
        }
    } 
}
