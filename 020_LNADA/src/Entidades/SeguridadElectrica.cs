/*
 * Groups an electrical-safety record's Id and observation with its lists of positions, norms and
 * exceptions.
 */
using System.Collections.Generic;

namespace LNADA.Entidades
{
   public class SeguridadElectrica
    {
        /// <summary>
        /// None of the three lists is created here, so each stays null until assigned. Callers must
        /// set or check them before adding items or iterating. The observation string also starts
        /// null.
        /// </summary>
        private int id;
        private string observacion;
        private List<Posiciones> listPosiciones;
        private List<Norma> listNormas;
        private List<Excepciones> listExcepciones;

        public List<Excepciones> ListExcepciones
        {
            get { return listExcepciones; }
            set { listExcepciones = value; }
        }

        public List<Norma> ListNormas
        {
            get { return listNormas; }
            set { listNormas = value; }
        }


        public List<Posiciones> ListPosiciones
        {
            get { return listPosiciones; }
            set { listPosiciones = value; }
        }

        public string Observacion
        {
            get { return observacion; }
            set { observacion = value; }
        }

        public int Id
        {
            get { return id; }
            set { id = value; }
        }
    }
}
