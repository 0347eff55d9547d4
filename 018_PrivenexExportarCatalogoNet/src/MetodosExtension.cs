using System;
using System.Windows.Forms;

namespace Privenex.ExportarCatalogo.Net
{
    public static class MetodosExtension
    {

        public delegate void Accion();
        /// <summary>
        /// Invocar en el thread de la interface grafica code enviado
        /// </summary>
        /// <param name="control">control parent desde el que se invoca el thread</param>
        /// <param name="action">metodo que se va a ejecutar en el thread</param>
        public static void InvocarThreadUI(this Control control, Accion action)
        {
            // InvokeRequired is also false when the control has no handle yet, so the action then
            // runs on the calling thread.
            if (control.InvokeRequired)
            {
                // Invoke blocks the caller until the action ends on the UI thread, and passes its
                // exceptions back.
                control.Invoke(action);
            }
            else
            {
                action();
            }
        }


        public delegate T Func<T>();
        public static DialogResult MostrarDialogThreadUI(this Form form, CommonDialog dialog)
        {
            if (form.InvokeRequired)
            {
                // Invoke returns the dialog result boxed as object, so it is cast back.
                return (DialogResult)form.Invoke(new Func<DialogResult>(delegate()
                {
                    return dialog.ShowDialog();
                }));
            }
            else
            {
                return dialog.ShowDialog();
            }
        }

    }
}
