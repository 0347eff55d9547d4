/*
 * An entry of lowercase id and text, so anything that binds by property name sees those exact
 * names.
 */
namespace Privenex.Clasifica.Modelo.ViewModels
{
    public class ItemCombo
    {
        public int id { get; set; }
        public string text { get; set; }
    }
}
