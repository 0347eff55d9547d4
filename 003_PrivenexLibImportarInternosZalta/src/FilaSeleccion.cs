/*
 * Holds one caratula row for a selection list, filled by DA; only Habilitado raises
 * PropertyChanged, so a bound view sees changes to that flag but not to the other properties.
 */
using System;
using System.ComponentModel;

namespace Privenex.LibImportarInternosZaltano
{
    public class FilaSeleccion:INotifyPropertyChanged
    {
        private bool _habilitado;
        public bool Habilitado
        {
            get{return _habilitado;}
            set { _habilitado = value;NotifyPropertyChanged("Habilitado"); }
        }
        public string Interno { get; set; }
        public string Subregimen { get; set; }
        public string Aduana { get; set; }
        public string Despachante { get; set; }
        public string Cliente { get; set; }
        public string Vendedor { get; set; }
        public DateTime Fecha { get; set; }

        public event PropertyChangedEventHandler PropertyChanged;

        private void NotifyPropertyChanged(String propertyName)
        {
            // Copying the event to a local keeps the null check and the call on the same delegate
            // even if a handler is removed in between.
            PropertyChangedEventHandler handler = PropertyChanged;

            if (null != handler)
            {
                handler(this, new PropertyChangedEventArgs(propertyName));
            }
        }

    }
}
