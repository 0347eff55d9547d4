// The 005 files built here name their entities and 005's Configuracion without a using (they were one namespace there).
global using Privenex.CargaMasiva.Net.DAL.Entities;
global using Busqueda_Avanzada;
// PAISDA writes Log.Logger for Privenex.Util.Log.Logger.
global using Log = Privenex.Util.Log;
