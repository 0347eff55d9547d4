/*
 * A fixed, buttonless window whose caption and label both show the message; the progress bar is
 * private, and SetIndeterminado is the only member here that changes it from outside.
 */
using System.Drawing;
using System.Windows.Forms;

namespace Privenex.ControlesPersonalisados
{
    /// <summary>Small window with a message and a progress bar, shown while a long task runs.</summary>
    public class ProgressDialog : Form
    {
        private readonly Label lblMensaje = new Label { Name = "lblMensaje", AutoSize = false, TextAlign = ContentAlignment.MiddleLeft, Location = new Point(12, 12), Size = new Size(336, 32) };
        private readonly ProgressBar progressBar = new ProgressBar { Name = "progressBar", Location = new Point(12, 50), Size = new Size(336, 20) };

        public ProgressDialog(string mensaje, FormStartPosition posicion)
        {
            lblMensaje.Text = mensaje;
            Text = mensaje;
            StartPosition = posicion;
            ClientSize = new Size(360, 84);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            // With no control box the caption shows no close button.
            ControlBox = false;
            ShowInTaskbar = false;
            Controls.Add(lblMensaje);
            Controls.Add(progressBar);
        }

        public void SetIndeterminado(bool indeterminado)
        {
            // Marquee animates without a value, for tasks of unknown length; Continuous draws the
            // bar's value.
            progressBar.Style = indeterminado ? ProgressBarStyle.Marquee : ProgressBarStyle.Continuous;
        }
    }
}
