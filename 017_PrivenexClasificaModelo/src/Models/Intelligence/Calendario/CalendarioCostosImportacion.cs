/*
 * The import counterpart of CalendarioCostosExportacion. It ties a user's dated entry to one
 * CostosImportacion budget and adds an AlertaVista flag that the export entry lacks. ToView turns
 * the entry into a CalendarioView that links to the budget.
 */
namespace Privenex.Clasifica.Modelo.Models.Intelligence.Calendario
{
    using System;
    using Privenex.Clasifica.Modelo.ViewModels.Intelligence.Calendario;
    using Privenex.Clasifica.Modelo.Models.Costos;

    public class CalendarioCostosImportacion
    {
        /// <summary>
        /// New entries start with the alert enabled, AlertaVista false, and FechaCarga set to the
        /// time of construction.
        /// </summary>
        public CalendarioCostosImportacion()
        {
            ActivarAlerta = true;
            AlertaVista = false;
            FechaCarga = DateTime.Now;
        }

        public int ID { get; set; }

        public DateTime Fecha { get; set; }

        public int UserId { get; set; }
        public virtual Usuario.UserProfile Usuario { get; set; }

        public int CostosImportacionID { get; set; }
        public CostosImportacion CostosImportacion { get; set; }

        public bool ActivarAlerta { get; set; }

        public bool AlertaVista { get; set; }

        public string Comentarios { get; set; }

        public DateTime FechaCarga { get; set; }
        
        /// <summary>
        /// Reads CostosImportacion.Nombre, so that budget must be loaded first. A
        /// CostosImportacionID of 7 gives /PresupuestoImportacion/Index?PresupuestoImportacionID=7.
        /// </summary>
        public CalendarioView ToView()
        {
            return new CalendarioView
            {
                Año = Fecha.Year,
                Mes = Fecha.Month,
                Dia = Fecha.Day,
                Descripcion = Comentarios,
                Nombre = CostosImportacion.Nombre,
                Tipo = CalendarioView.TipoCalendario.CostosImportacion,
                ObjetoID = CostosImportacionID,
                URL = "/PresupuestoImportacion/Index?PresupuestoImportacionID=" + CostosImportacionID
            };
        }
    }
}
