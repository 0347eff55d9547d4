using System.Collections.Generic;
using ModeloClasifica.Models;

namespace ModeloClasifica.ViewModels
{       
    /// <summary>
    /// Acuerdo comercial de ALADI
    /// </summary>
    public class AcuerdoComercialView
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Nombre
        /// </summary>
        public string Nombre { get; set; }
        /// <summary>
        /// Acuerdo de paises del Acuerdo comercial
        /// </summary>
        public List<AcuerdoPaisView> AcuerdoPaises { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public AcuerdoComercialView() {
            // Starts empty so an agreement with no participating country pairs can be iterated
            // safely.
            AcuerdoPaises = new List<AcuerdoPaisView>();
        }
    }
        
    /// <summary>
    /// Acuerdo de país en acuerdo comercial ALADI
    /// </summary>
    public class AcuerdoPaisView {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// País Otorgante
        /// </summary>
        public PaisView PaisOtorgante { get; set; }
        /// <summary>
        /// País Beneficiario
        /// </summary>
        public PaisView PaisBeneficiario { get; set; }
        /// <summary>
        /// Preferencias Arancelarias
        /// </summary>
        public List<PreferenciaArancelariaView> PreferenciasArancelarias { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public AcuerdoPaisView() {
            // Both countries are created with null name and code, so nested reads such as
            // PaisOtorgante.Nombre do not throw on a new instance.
            PaisOtorgante = new PaisView();
            PaisBeneficiario = new PaisView();
            // Starts empty for pairs with no tariff preferences.
            PreferenciasArancelarias = new List<PreferenciaArancelariaView>();
        }
    }

    /// <summary>
    /// Buscador de Posiciones ALADI
    /// </summary>
    public class NomenclaturaALADIBuscadorView
    {
        /// <summary>
        /// Id
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Año
        /// </summary>
        public string Año { get; set; }
        /// <summary>
        /// Paises Seleccionados
        /// </summary>
        public List<ClaveValor> Paises { get; set; }

        /// <summary>
        /// Constructor
        /// </summary>
        public NomenclaturaALADIBuscadorView() {
            // The selected countries start empty, which means no countries are selected. Año is
            // text and has no default.
            Paises = new List<ClaveValor>();
        }
    }
    /// <summary>
    /// Lista de Posiciones ALADI
    /// </summary>
    public class PosicionALADIListaView
    {
        /// <summary>
        /// Identificador
        /// </summary>
        public int ID { get; set; }
        /// <summary>
        /// Posición
        /// </summary>
        public string Posicion { get; set; }
        /// <summary>
        /// Descripción
        /// </summary>
        public string Texto { get; set; }
    }
}
