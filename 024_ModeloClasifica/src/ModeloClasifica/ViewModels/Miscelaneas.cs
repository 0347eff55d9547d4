using System;
using System.Collections.Generic;

namespace ModeloClasifica.ViewModels
{
    /// <summary>
    /// Generic pair of a numeric key and its display text. Many views use it for countries, norms,
    /// summaries and notes, so changing its shape affects all of them.
    /// </summary>
    public class ClaveValor 
    {
        /// <summary>
        /// The parameterless constructor lets callers use object initializers. It leaves ID at 0
        /// and Valor null.
        /// </summary>
        public ClaveValor(){}
        /// <summary>
        /// Stores the pair as given. Nothing is checked, so a null or empty Valor and a zero or
        /// duplicate ID are all accepted.
        /// </summary>
        public ClaveValor(int ID,string Valor) 
        {
            this.ID= ID;
            this.Valor = Valor;
        }
        public int ID {get;set;}
        public string Valor { get; set; }
    }

    /// <summary>
    /// Perfil de Usuario
    /// </summary>
    public class Perfil 
    {
        /// <summary>
        /// Nombre de Usuario
        /// </summary>
        public string Usuario { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Apellido
        /// </summary>
        public string Apellido { get; set; }
        /// <summary>
        /// Contraseña
        /// </summary>
        public string Contraseña { get; set; }
        /// <summary>
        /// Nombre de empresa
        /// </summary>
        public string Empresa { get; set; }
        /// <summary>
        /// Dirección
        /// </summary>
        public string Direccion { get; set; }
        /// <summary>
        /// Ocupación
        /// </summary>
        public string Ocupacion { get; set; }
        /// <summary>
        /// Teléfono
        /// </summary>
        public string Telefono { get; set; }
    }

    /// <summary>
    /// Usuario de Apoo
    /// </summary>
    public class UsuarioSession 
    {
        /// <summary>
        /// Id del Apoo Usuario
        /// </summary>
        public string ID { get; set; }
        /// <summary>
        /// Nombre de Usuario
        /// </summary>
        public string Usuario { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Rol
        /// </summary>
        public string Rol { get; set; }
    }

    /// <summary>
    /// Grupo de países en una norma
    /// </summary>
    public class GrupoView 
    {
        /// <summary>
        /// Número o ID de grupo
        /// </summary>
        public int Numero { get; set; }
        /// <summary>
        /// Países del grupo
        /// </summary>
        public List<ClaveValor> Paises { get; set; }
        /// <summary>
        /// Constructor
        /// </summary>
        public GrupoView()
        {
            // The list is created here so a new group reports an empty country list rather than
            // null. Callers can add to it right away.
            Paises = new List<ClaveValor>();
        }
    }

    /// <summary>
    /// Elemento de ComboBox
    /// </summary>
    public class ItemCombo 
    {
        /// <summary>
        /// Identificador
        /// </summary>
        public int id { get; set; }
        /// <summary>
        /// Texto de Elemento
        /// </summary>
        public string text { get; set; }
    }

    /// <summary>
    /// País
    /// </summary>
    public class PaisView 
    {
        /// <summary>
        /// Nombre del País
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Código de País
        /// </summary>
        public string Codigo { get; set; }
    }

    /// <summary>
    /// Rubro de Observaciones a NCM
    /// </summary>
    public class RubroView
    {
        /// <summary>
        /// Nombre del Rubro
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Observaciones de Rubro
        /// </summary>
        public List<ObservacionView> Observaciones { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public RubroView() {
            // The list starts empty so a rubro with no observations can be iterated without a null
            // check.
            Observaciones = new List<ObservacionView>();
        }
    }

    /// <summary>
    /// Año-Mes cargado en la base de datos
    /// </summary>
    public class AñoMesCargado 
    {
        /// <summary>
        /// Año
        /// </summary>
        public int Año { get; set; }
        /// <summary>
        /// Mes
        /// </summary>
        public int Mes { get; set; }
        /// <summary>
        /// Cargado?
        /// </summary>
        public bool Cargado { get; set; }

        /// <summary>
        /// Obtiene el nombre del mes
        /// </summary>
        /// <returns></returns>
        public String getNombreMes()
        {
            // Mes is expected to be 1 to 12. Each value maps to its Spanish month name, for
            // example 3 gives "Marzo".
            if (Mes == 1) { return "Enero"; }
            if (Mes == 2) { return "Febrero"; }
            if (Mes == 3) { return "Marzo"; }
            if (Mes == 4) { return "Abril"; }
            if (Mes == 5) { return "Mayo"; }
            if (Mes == 6) { return "Junio"; }
            if (Mes == 7) { return "Julio"; }
            if (Mes == 8) { return "Agosto"; }
            if (Mes == 9) { return "Septiembre"; }
            if (Mes == 10) { return "Octubre"; }
            if (Mes == 11) { return "Noviembre"; }
            if (Mes == 12) { return "Diciembre"; }
            // Any value outside 1 to 12, including the default 0, returns an empty string and does
            // not throw. Callers must handle the blank name.
            return "";
        }
    }
}
