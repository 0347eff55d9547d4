// The data layer's classes stood in this namespace; they are built in lib/Privenex.CargaMasiva.Net.DAL now.
global using Privenex.CargaMasiva.Net.DAL;
global using Privenex.CargaMasiva.Net.DAL.DA;
global using Privenex.CargaMasiva.Net.DAL.Entities;
