using System.Data;

namespace Privenex.LibImportarInternosZaltano
{
    /// <summary>
    /// Metodos de Extension
    /// </summary>
    public static class MetodosExtension
    {
        /// <summary>
        /// Agrega un Parametro a un comando
        /// </summary>
        /// <param name="command">IDbCommand</param>
        /// <param name="nombre">nombre parametro</param>
        /// <param name="objeto">valor</param>
        public static void AgregarParametro(this IDbCommand command, string nombre, object objeto)
        {
            IDbDataParameter prm = command.CreateParameter();
            prm.ParameterName = nombre;
            prm.Value = objeto;
            command.Parameters.Add(prm);
        }
        /// <summary>
        /// Agrega un Parametro a un comando
        /// </summary>
        /// <param name="command">IDbCommand</param>
        /// <param name="nombre">nombre parametro</param>
        /// <param name="objeto">valor</param>
        /// <param name="tipo">tipo de dato</param>
        public static void AgregarParametro(this IDbCommand command, string nombre, object objeto, DbType tipo)
        {
            IDbDataParameter prm = command.CreateParameter();
            prm.ParameterName = nombre;
            prm.Value = objeto;
            prm.DbType = tipo;
            command.Parameters.Add(prm);
        }
        /// <summary>
        /// Agrega un Parametro a un comando
        /// </summary>
        /// <param name="command">IDbCommand</param>
        /// <param name="nombre">nombre parametro</param>
        /// <param name="objeto">valor</param>
        /// <param name="tipo">tipo de dato</param>
        /// <param name="tamaño">tamaño del parametro</param>
        public static void AgregarParametro(this IDbCommand command, string nombre, object objeto, DbType tipo, int tamaño)
        {
            IDbDataParameter prm = command.CreateParameter();
            prm.ParameterName = nombre;
            prm.Value = objeto;
            prm.DbType = tipo;
            prm.Size = tamaño;
            command.Parameters.Add(prm);
        }

        /// <summary>
        /// Agrega un Parametro a un comando de Salida
        /// </summary>
        /// <param name="command">IDbCommand</param>
        /// <param name="nombre">nombre parametro</param>
        /// <param name="tipo">tipo de dato</param>
        /// <returns>Referencia al parametro</returns>
        public static IDbDataParameter AgregarParametroOutput(this IDbCommand command, string nombre, DbType tipo)
        {
            IDbDataParameter prm = command.CreateParameter();
            prm.ParameterName = nombre;
            prm.DbType = tipo;
            prm.Direction = ParameterDirection.Output;
            command.Parameters.Add(prm);
            return prm;
        }

    }
}
