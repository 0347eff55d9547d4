// Stand-in for Microsoft.Reporting.WinForms (the Report Viewer control), which can't be had here.
// Plain: it loads the embedded .rdlc named by ReportEmbeddedResource, takes only the parameters the
// report declares, shows them with their values as text, and prints that text.
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public class ReportParameter
    {
        public string Name { get; set; }
        public StringCollection Values { get; } = new StringCollection();
    }

    public class LocalReport
    {
        private string _resource;
        private List<string> _declared;
        private readonly Dictionary<string, string> _values = new Dictionary<string, string>();

        public string ReportEmbeddedResource
        {
            get { return _resource; }
            set { _resource = value; _declared = null; _values.Clear(); }
        }

        private List<string> Declared
        {
            get
            {
                if (_declared != null) return _declared;
                var stream = AppDomain.CurrentDomain.GetAssemblies().Where(a => !a.IsDynamic)
                    .Select(a => a.GetManifestResourceStream(_resource)).FirstOrDefault(s => s != null);
                if (stream == null) throw new InvalidOperationException("The report definition '" + _resource + "' has not been specified");
                using (stream)
                    _declared = XDocument.Load(stream).Descendants().Where(e => e.Name.LocalName == "ReportParameter")
                        .Select(e => (string)e.Attribute("Name")).ToList();
                return _declared;
            }
        }

        public void SetParameters(IEnumerable<ReportParameter> parameters)
        {
            foreach (var p in parameters)
            {
                if (!Declared.Contains(p.Name))
                    throw new ArgumentException("An attempt was made to set a report parameter '" + p.Name + "' that is not defined in this report.");
                _values[p.Name] = string.Join(", ", p.Values.Cast<string>());
            }
        }

        internal string Render()
        {
            if (string.IsNullOrEmpty(_resource)) return "";
            return string.Join(Environment.NewLine, Declared.Select(n => n + ": " + (_values.TryGetValue(n, out var v) ? v : "")));
        }
    }

    public class ReportViewer : Control
    {
        private readonly TextBox _page = new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical, Dock = DockStyle.Fill };

        public ReportViewer()
        {
            Controls.Add(_page);
        }

        /// <summary>
        /// Stored only and never read here; the Report Viewer sizes its document map pane with it.
        /// </summary>
        public int DocumentMapWidth { get; set; }
        public LocalReport LocalReport { get; } = new LocalReport();

        public void RefreshReport()
        {
            // Shows one "name: value" line per declared parameter, not the report's layout and
            // data that the Report Viewer renders.
            Text = LocalReport.Render();
            _page.Text = Text;
        }

        public DialogResult PrintDialog()
        {
            RefreshReport();
            using (var document = new PrintDocument())
            using (var dialog = new PrintDialog { Document = document, UseEXDialog = true })
            {
                // Prints that same text inside the page margins in place of the rendered report
                // pages.
                document.PrintPage += (s, e) => e.Graphics.DrawString(Text, Font, Brushes.Black, e.MarginBounds);
                var result = dialog.ShowDialog(FindForm());
                if (result == DialogResult.OK) document.Print();
                return result;
            }
        }
    }
}
