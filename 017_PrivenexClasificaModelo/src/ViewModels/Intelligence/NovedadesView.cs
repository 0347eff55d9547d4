/*
 * Holds a list of NormaView records; there is no constructor, so Normas starts null.
 */
using System.Collections.Generic;
using Privenex.Clasifica.Modelo.Models;

namespace Privenex.Clasifica.Modelo.ViewModels.Intelligence
{
    public class NovedadesView
    {
        public List<NormaView> Normas { get; set; }
    }
}
