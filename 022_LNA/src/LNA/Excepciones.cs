/*
 * One row for ExcepcionesObservacionZaltano. nombre, observacion, excepcionID and posicion map in
 * that order to NombreObservacion, ExcepcionObservacion, ExcepcionID and Posicion. All four are
 * strings that start empty, so a field left unset is inserted as an empty string rather than left
 * null.
 */
namespace LNA.LNA
{
   public  class Excepciones
    {
        private string _nombre;

        public string nombre
        {
            get { return _nombre; }
            set { _nombre = value; }
        }

        private string _observacion;

        public string observacion
        {
            get { return _observacion; }
            set { _observacion = value; }
        }

        private string _excepcionID;

        public string excepcionID
        {
            get { return _excepcionID; }
            set { _excepcionID = value; }
        }

        private string _posicion;

        public string posicion
        {
            get { return _posicion; }
            set { _posicion = value; }
        }

        public Excepciones()
        {
            nombre = "";
            observacion = "";
            excepcionID = "";
            posicion = "";
            
        }
  }
}
