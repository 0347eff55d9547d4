using System.Drawing;
using System.Windows.Forms;

namespace Privenex.Util.Gui
{
    public static class DecorateGui
    {
        private static readonly Color ColorFoco = Color.LightYellow;

        /// <summary>Input controls (at any depth) show a highlight while they hold the focus.</summary>
        public static void setFocus(Control.ControlCollection controles)
        {
            foreach (Control c in controles)
            {
                if (c is TextBoxBase || c is ComboBox)
                {
                    Color original = c.BackColor;
                    c.Enter += (s, e) => c.BackColor = ColorFoco;
                    c.Leave += (s, e) => c.BackColor = original;
                }
                setFocus(c.Controls);
            }
        }

        /// <summary>Enter in a single-line input moves to the next control, as Tab does.</summary>
        public static void setEnterEventAllControl(Control.ControlCollection controles)
        {
            foreach (Control c in controles)
            {
                if ((c is TextBoxBase && !((TextBoxBase)c).Multiline) || c is ComboBox || c is CheckBox || c is DateTimePicker)
                {
                    c.KeyDown += (s, e) =>
                    {
                        if (e.KeyCode != Keys.Enter) return;
                        c.FindForm()?.SelectNextControl(c, true, true, true, true);
                        e.SuppressKeyPress = true;
                    };
                }
                setEnterEventAllControl(c.Controls);
            }
        }
    }

    /// <summary>The grid of the list forms: a DataGridView that selects whole rows and shows a row as read-only text.</summary>
    public class DataGridViewExtended : DataGridView
    {
        public DataGridViewExtended()
        {
            SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            MultiSelect = false;
            ReadOnly = true;
        }
    }
}
