/*
 * Extension methods that show an indeterminate ProgressDialog owned by a form and disable that
 * form while a task is awaited. A finally block closes the dialog, re-enables the form and
 * refocuses it, whether the task succeeds or throws. The Func overloads invoke the delegate at
 * once and forward the resulting task, so the work starts before the dialog appears. The generic
 * versions pass back the awaited result.
 */
using Privenex.ControlesPersonalisados;
using System;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace Privenex.EnviarTxtAZaltanoAdvanced
{
    public static class MetodosExtension
    {
        public static Task EjecutarConProgressDialog(this Form form, String mensaje, Func<Task> func)
        {
            // func() yields a plain Task, so this resolves to the Task overload below rather than
            // recursing.
            return form.EjecutarConProgressDialog(mensaje, func());
        }

        public static Task<T> EjecutarConProgressDialog<T>(this Form form, String mensaje, Func<Task<T>> func)
        {
            return form.EjecutarConProgressDialog(mensaje, func());
        }

        public static async Task EjecutarConProgressDialog(this Form form, String mensaje, Task task)
        {
            ProgressDialog progressDialog = new ProgressDialog(mensaje, FormStartPosition.CenterScreen);

            try
            {
                progressDialog.SetIndeterminado(true);
                progressDialog.Show(form);
                // Disabling the owner keeps the user from interacting with it until the finally
                // block restores it.
                form.Enabled = false;

                await task;
            }
            finally
            {
                progressDialog.Close();
                form.Enabled = true;
                form.Focus();
            }
        }

        public static async Task<T> EjecutarConProgressDialog<T>(this Form form, String mensaje, Task<T> task)
        {
            ProgressDialog progressDialog = new ProgressDialog(mensaje, FormStartPosition.CenterScreen);

            try
            {
                progressDialog.SetIndeterminado(true);
                progressDialog.Show(form);
                form.Enabled = false;

                // A faulted task rethrows here, and the finally block still runs before the
                // exception reaches the caller.
                return await task;
            }
            finally
            {
                progressDialog.Close();
                form.Enabled = true;
                form.Focus();
            }
        }
    }
}
