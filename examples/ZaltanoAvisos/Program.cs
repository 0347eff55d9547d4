// Example host of Privenex.ZaltanoAvisos.Windows.Forms (014), doing the host's part: the SQL provider on the
// ZaltanoAvisos connection string of App.config, and a window with the Avisos grid (catalogue and notice-text
// drop-downs, article autocomplete from the chosen catalogue) above the edit control of the selected aviso.
using System;
using System.Collections.Specialized;
using System.Drawing;
using System.Windows.Forms;
using Privenex.ZaltanoAvisos.Data;
using Privenex.ZaltanoAvisos.Data.SqlClient;
using Privenex.ZaltanoAvisos.Windows.Forms;

static class Program
{
    [STAThread]
    static void Main()
    {
        var provider = new SqlNetTiersProvider();
        provider.Initialize("ZaltanoAvisos", new NameValueCollection { { "ConnectionStringName", "ZaltanoAvisos" }, { "UseStoredProcedure", "true" } });
        DataRepository.LoadProvider(provider, true);

        var form = new Form { Text = "Avisos", Size = new Size(760, 560) };
        var grid = new AvisosDataGridView { Dock = DockStyle.Fill };
        var edit = new AvisosEditControl { Dock = DockStyle.Bottom, Height = 170 };
        form.Controls.Add(grid);
        form.Controls.Add(edit);
        grid.CatalogoList = DataRepository.CatalogoProvider.GetAll();
        grid.IdAvisosTextosList = edit.IdAvisosTextosList = DataRepository.AvisosTextosProvider.GetAll();
        grid.CurrentEntityChanged += (s, e) => edit.Avisos = e.Avisos;
        grid.AvisosList = DataRepository.AvisosProvider.GetAll();
        if (grid.AvisosList.Count > 0)
            edit.Avisos = grid.AvisosList[0]; // the grid reports only later changes of its current row
        Application.Run(form);
    }
}
