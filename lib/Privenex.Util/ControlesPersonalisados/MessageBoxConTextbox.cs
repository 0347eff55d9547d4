/*
 * Builds and shows a modal dialog with an optional system icon, a short message and a long
 * read-only text, closed by one Aceptar button. The constructor is private, so Mostrar is the only
 * way to open it, and Mostrar disposes the form once the dialog closes.
 */
using System.Drawing;
using System.Windows.Forms;

namespace Privenex.ControlesPersonalisados
{
    /// <summary>A message box whose long text (a list of errors, say) sits in a read-only text box that scrolls.</summary>
    public class MessageBoxConTextbox : Form
    {
        private MessageBoxConTextbox(string mensaje, string texto, string titulo, MessageBoxIcon icono)
        {
            Text = titulo;
            ClientSize = new Size(480, 300);
            StartPosition = FormStartPosition.CenterScreen;
            MinimizeBox = MaximizeBox = ShowInTaskbar = false;
            var icon = IconoDe(icono);
            // Icons IconoDe does not map add no picture; the message keeps its place to the right
            // of the empty spot.
            if (icon != null)
                Controls.Add(new PictureBox { Image = icon.ToBitmap(), Location = new Point(12, 12), Size = new Size(32, 32) });
            Controls.Add(new Label { Name = "lblMensaje", Text = mensaje, Location = new Point(54, 12), Size = new Size(414, 32), TextAlign = ContentAlignment.MiddleLeft });
            // No word wrap with both scroll bars keeps each line of the text on one row, and
            // anchoring on all four sides lets the box grow as the window is resized.
            Controls.Add(new TextBox
            {
                Name = "txtTexto", Text = texto, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, WordWrap = false,
                Location = new Point(12, 52), Size = new Size(456, 200), Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right
            });
            var aceptar = new Button { Name = "btnAceptar", Text = "Aceptar", DialogResult = DialogResult.OK, Location = new Point(393, 264), Size = new Size(75, 23), Anchor = AnchorStyles.Bottom | AnchorStyles.Right };
            Controls.Add(aceptar);
            // Enter and Esc both press Aceptar, which returns OK; closing from the title bar
            // returns Cancel.
            AcceptButton = CancelButton = aceptar;
        }

        private static Icon IconoDe(MessageBoxIcon icono)
        {
            switch (icono)
            {
                case MessageBoxIcon.Error: return SystemIcons.Error;
                case MessageBoxIcon.Warning: return SystemIcons.Warning;
                case MessageBoxIcon.Information: return SystemIcons.Information;
                case MessageBoxIcon.Question: return SystemIcons.Question;
                default: return null;
            }
        }

        /// <summary>Shows mensaje above texto in a text box, modal, with titulo as caption.</summary>
        public static DialogResult Mostrar(string mensaje, string texto, string titulo, MessageBoxIcon icono)
        {
            using (var form = new MessageBoxConTextbox(mensaje, texto, titulo, icono))
                return form.ShowDialog();
        }
    }
}
