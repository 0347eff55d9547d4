using System;
using System.Data;

namespace Busqueda_Avanzada
{
    /// <summary>
    /// Clase que define datos de retorno para consultas.
    /// </summary>
    class DataQuery
    {
            /// <summary>
            /// Propiedad para acceder al codigo de error.
            /// </summary>
            private decimal codigoError;
            public decimal CodigoError
            {
                get
                {
                    return codigoError;
                }
                set
                {
                    codigoError = value;
                }
            }

            /// <summary>
            /// Propiedad para acceder al mensaje de error.
            /// </summary>
            private string mensajeError;
            public string MensajeError
            {
                get
                {
                    return mensajeError;
                }
                set
                {
                    mensajeError = value;
                }
            }

            /// <summary>
            /// Datos obtenidos en la consulta.
            /// </summary>
            private DataSet objData;
            public System.Data.DataSet ObjData
            {
                get
                {
                    return objData;
                }
                set
                {
                    objData = value;
                }
            }

            /// <summary>
            /// Propiedad para acceder si resultado es verdadero o falso.
            /// </summary>
            private bool resultado;
            public bool Resultado
            {
                get
                {
                    return resultado;
                }
                set
                {
                    resultado = value;
                }
            }

            ///<summary>
            ///Propiedad para acceder al codigo auxiliar.
            ///</summary>
            private Object codigoAuxiliar;
            public Object CodigoAuxiliar
            {
                get
                {
                    return codigoAuxiliar;
                }
                set
                {
                    codigoAuxiliar = value;
                }
            }
            ///<summary>
            ///Propiedad para acceder a las filas afectadas.
            ///</summary>
            private int filasAfectadas;
            public int FilasAfectadas
            {
                get
                {
                    return filasAfectadas;
                }
                set
                {
                    filasAfectadas = value;
                }
            }

            /// <summary>
            /// Starts in a not-successful state. Resultado is false, CodigoError and FilasAfectadas
            /// are 0, MensajeError is empty, and CodigoAuxiliar is an empty string rather than
            /// null. ObjData stays null until it is set. A caller must set Resultado to true to
            /// report success.
            /// </summary>
            public DataQuery()
            {
                CodigoError = 0;
                FilasAfectadas = 0;
                MensajeError = "";
                CodigoAuxiliar = "";
                Resultado = false;
            }
        }
    }
