/*
 * Associates a Posicion code with a list of Arancel models; there is no constructor, so Aranceles
 * is null until set.
 */
using System.Collections.Generic;
using Privenex.Clasifica.Modelo.Models;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class PosicionAranceles
    {
        public string Posicion { get; set; }
        public List<Arancel> Aranceles { get; set; }

    }
}
