/*
 * Describes one exception entry with a name, observation, numeric Id, text ExcepcionID, a single
 * Posicion string, a description and a list of Posiciones.
 */
using System.Collections.Generic;

namespace LNADA.Entidades
{
    public  class Excepciones
    {
        /// <summary>
        /// The string fields start empty, so reading them before assignment gives "" rather than
        /// null.
        /// </summary>
        private string nombre = "";
         private string observacion = "";
        private int id;
        private string excepcionID = "";
        private string posicion = "";
        /// <summary>
        /// listPosiciones and descripcion have no initializer, so both stay null until a caller
        /// assigns them.
        /// </summary>
        private List<Posiciones> listPosiciones;
        private string descripcion;

        public string Descripcion
        {
            get { return descripcion; }
            set { descripcion = value; }
        }

        public List<Posiciones> ListPosiciones
        {
            get { return listPosiciones; }
            set { listPosiciones = value; }
        }
	

        public int Id
        {
            get { return id; }
            set { id = value; }
        }

        public string Posicion
        {
            get { return posicion; }
            set { posicion = value; }
        }

        public string ExcepcionID
        {
            get { return excepcionID; }
            set { excepcionID = value; }
        }

        public string Observacion
        {
            get { return observacion; }
            set { observacion = value; }
        }

        public string Nombre
        {
            get { return nombre; }
            set { nombre = value; }
        }

       

    }
}
