// Stand-in for DevExpress.XtraGrid (DevExpress WinForms grid), which can't be had here: a GridControl hosting a
// DataGridView bound to a DataView of the data source (a list of objects or a DataTable), with the find panel, the
// auto-filter row, the active filter and row colours (RowStyle) done on that DataView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;

namespace DevExpress.XtraGrid
{
    public class GridControl : UserControl, ISupportInitialize
    {
        public const int AutoFilterRowHandle = -999997;
        public const int InvalidRowHandle = int.MinValue;

        internal readonly Panel FindPanel = new Panel { Dock = DockStyle.Top, Height = 38, Visible = false };
        internal readonly TextBox FindBox = new TextBox { Name = "findBox", Left = 60, Top = 9, Width = 300 };
        internal readonly Panel FilterRow = new Panel { Dock = DockStyle.Top, Height = 22, Visible = false };
        internal readonly GridTable Table = new GridTable { Dock = DockStyle.Fill, Name = "grid" };
        private BaseView _mainView;
        private object _dataSource;

        public GridControl()
        {
            FindPanel.Controls.Add(new Label { Text = "Buscar:", Left = 8, Top = 12, AutoSize = true });
            FindPanel.Controls.Add(FindBox);
            Controls.Add(Table);
            Controls.Add(FilterRow);
            Controls.Add(FindPanel);
            Table.KeyDown += (s, e) => ProcessGridKey?.Invoke(this, e);
        }

        public event KeyEventHandler ProcessGridKey;

        public List<BaseView> ViewCollection { get; } = new List<BaseView>();

        public BaseView MainView
        {
            get { return _mainView; }
            set { _mainView = value; if (value != null && value.GridControl != this) value.GridControl = this; }
        }

        /// <summary>A list of objects (one column a public property) or a DataTable.</summary>
        public object DataSource
        {
            get { return _dataSource; }
            set { _dataSource = value; (MainView as ColumnView)?.Cargar(value); }
        }

        /// <summary>
        /// BeginInit and EndInit do nothing in this stub, so properties set between them take
        /// effect at once, whereas DevExpress holds back layout and data updates until EndInit.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>The DataGridView the grid draws with: read-only, whole rows, Enter does not move the row.</summary>
    internal class GridTable : DataGridView
    {
        public GridTable()
        {
            ReadOnly = true;
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            MultiSelect = false;
            RowHeadersWidth = 24;
        }

        protected override bool ProcessDialogKey(Keys keyData)
        {
            return keyData == Keys.Enter || base.ProcessDialogKey(keyData);
        }

        protected override bool ProcessDataGridViewKey(KeyEventArgs e)
        {
            return e.KeyCode == Keys.Enter || base.ProcessDataGridViewKey(e);
        }
    }
}

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumn
    {
        private readonly ColumnView _view;
        private string _caption;
        private bool _visible = true;
        private int _minWidth, _maxWidth;

        internal GridColumn(ColumnView view, string fieldName) { _view = view; FieldName = fieldName; _caption = fieldName; }

        public string FieldName { get; }
        public string Caption { get { return _caption; } set { _caption = value; _view.Aplicar(this); } }
        public bool Visible { get { return _visible; } set { _visible = value; _view.Aplicar(this); } }
        public int MinWidth { get { return _minWidth; } set { _minWidth = value; _view.Aplicar(this); } }
        public int MaxWidth { get { return _maxWidth; } set { _maxWidth = value; _view.Aplicar(this); } }
    }

    public class GridColumnCollection : List<GridColumn>
    {
        /// <summary>The column bound to the field, or null.</summary>
        public GridColumn this[string fieldName] => this.FirstOrDefault(c => string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase));
    }

    /// <summary>A filter criterion in the grid's syntax ([Field] = 'value', AND, OR, LIKE ...).</summary>
    public class ColumnFilterInfo
    {
        public ColumnFilterInfo(string filterString) { FilterString = filterString; }
        public string FilterString { get; }
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public abstract class BaseView : Component, ISupportInitialize
    {
        private GridControl _grid;

        public string Name { get; set; }
        public event KeyPressEventHandler KeyPress;
        public event EventHandler DoubleClick;

        public GridControl GridControl
        {
            get { return _grid; }
            set
            {
                if (_grid == value) return;
                _grid = value;
                if (value == null) return;
                value.MainView = this;
                value.Table.KeyPress += (s, e) => KeyPress?.Invoke(this, e);
                value.Table.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) DoubleClick?.Invoke(this, EventArgs.Empty); };
                Conectar(value);
            }
        }

        internal virtual void Conectar(GridControl grid) { }

        /// <summary>Gives the focus to the view's rows.</summary>
        public void Focus() { GridControl?.Table.Focus(); }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class ColumnViewOptionsBehavior
    {
        public DefaultBoolean AllowAddRows { get; set; }
        public DefaultBoolean AllowDeleteRows { get; set; }
        /// <summary>
        /// Editable, AllowAddRows and AllowDeleteRows are only stored in this stub. GridTable stays
        /// read-only, with no rows added or deleted, whatever they hold, whereas DevExpress lets
        /// the user edit cells when Editable is true.
        /// </summary>
        public bool Editable { get; set; } = true;
    }

    public class ColumnViewOptionsFind
    {
        internal Action Cambio;
        private bool _alwaysVisible;
        public bool AlwaysVisible { get { return _alwaysVisible; } set { _alwaysVisible = value; Cambio?.Invoke(); } }

        /// <summary>Back to the default options (the find panel shows only once ShowFindPanel is called).</summary>
        public void Reset() { AlwaysVisible = false; }
    }

    /// <summary>The filter criteria applied to the view, each on one column.</summary>
    public class ViewFilter : List<ViewColumnFilterInfo>
    {
        internal Action Cambio;
        /// <summary>
        /// Only Add reapplies the filter in this stub. Clear, Remove and the other List members
        /// change the criteria without refiltering the rows, unlike DevExpress, where clearing the
        /// view's filter shows all rows again.
        /// </summary>
        public new void Add(ViewColumnFilterInfo info) { base.Add(info); Cambio?.Invoke(); }
    }

    public class ViewColumnFilterInfo
    {
        public ViewColumnFilterInfo(GridColumn column, ColumnFilterInfo filter) { Column = column; Filter = filter; }
        public GridColumn Column { get; }
        public ColumnFilterInfo Filter { get; }
    }

    public class RowCellCustomDrawEventArgs : EventArgs
    {
        public int RowHandle { get; internal set; }
        public GridColumn Column { get; internal set; }
        public object CellValue { get; internal set; }
        public string DisplayText { get; set; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public delegate void RowCellCustomDrawEventHandler(object sender, RowCellCustomDrawEventArgs e);

    public class CustomColumnDataEventArgs : EventArgs
    {
        public GridColumn Column { get; internal set; }
        public int ListSourceRowIndex { get; internal set; }
        public bool IsGetData { get; internal set; }
        public object Value { get; set; }
    }

    public delegate void CustomColumnDataEventHandler(object sender, CustomColumnDataEventArgs e);

    /// <summary>A view of rows and columns over the grid's data source. Row handles are the visible row indexes.</summary>
    public class ColumnView : BaseView
    {
        private DataView _vista;
        private readonly Dictionary<string, TextBox> _filtrosColumna = new Dictionary<string, TextBox>();

        public ColumnView()
        {
            OptionsFind.Cambio = MostrarPaneles;
            ActiveFilter.Cambio = Filtrar;
        }

        public GridColumnCollection Columns { get; } = new GridColumnCollection();
        public ColumnViewOptionsBehavior OptionsBehavior { get; } = new ColumnViewOptionsBehavior();
        public ColumnViewOptionsFind OptionsFind { get; } = new ColumnViewOptionsFind();
        public ViewFilter ActiveFilter { get; } = new ViewFilter();
        public event RowCellCustomDrawEventHandler CustomDrawCell;
        /// <summary>
        /// This stub never raises this event, so unbound columns get no values, whereas DevExpress
        /// raises it to get and set the data of unbound columns.
        /// </summary>
        public event CustomColumnDataEventHandler CustomUnboundColumnData;

        /// <summary>The rows the filters leave, in the order shown.</summary>
        public int RowCount => _vista?.Count ?? 0;

        internal bool FindPanelVisible { get; private set; }

        public void ShowFindPanel() { FindPanelVisible = true; MostrarPaneles(); }

        /// <summary>The text typed in the find panel.</summary>
        public string FindFilterText
        {
            get { return GridControl?.FindBox.Text ?? ""; }
            set { if (GridControl != null) GridControl.FindBox.Text = value; }
        }

        internal virtual bool AutoFilterVisible => false;

        internal override void Conectar(GridControl grid)
        {
            grid.FindBox.TextChanged += (s, e) => Filtrar();
            grid.Table.DataBindingComplete += (s, e) => { foreach (GridColumn c in Columns) Aplicar(c); UbicarFiltros(); };
            grid.Table.ColumnWidthChanged += (s, e) => UbicarFiltros();
            grid.Table.Scroll += (s, e) => UbicarFiltros();
            grid.Table.Paint += (s, e) => UbicarFiltros();
            grid.Table.CellFormatting += (s, e) => { if (e.RowIndex >= 0) Formatear(e); };
            MostrarPaneles();
            if (grid.DataSource != null) Cargar(grid.DataSource);
        }

        internal void MostrarPaneles()
        {
            if (GridControl == null) return;
            GridControl.FindPanel.Visible = OptionsFind.AlwaysVisible || FindPanelVisible;
            GridControl.FilterRow.Visible = AutoFilterVisible;
            if (!AutoFilterVisible) foreach (TextBox t in _filtrosColumna.Values) t.Text = "";
        }

        /// <summary>Binds the data: a DataTable as it is, a list as one column a public property of its items.</summary>
        internal void Cargar(object origen)
        {
            DataTable tabla = origen as DataTable ?? ATabla(origen as IEnumerable);
            _vista = tabla == null ? null : new DataView(tabla);
            Columns.Clear();
            GridControl.FilterRow.Controls.Clear();
            _filtrosColumna.Clear();
            if (tabla != null)
            {
                foreach (DataColumn dc in tabla.Columns)
                {
                    Columns.Add(new GridColumn(this, dc.ColumnName));
                    var filtro = new TextBox { Name = "filtro_" + dc.ColumnName };
                    filtro.TextChanged += (s, e) => Filtrar();
                    _filtrosColumna[dc.ColumnName] = filtro;
                    GridControl.FilterRow.Controls.Add(filtro);
                }
            }
            GridControl.Table.DataSource = _vista;
            Filtrar();
        }

        private static DataTable ATabla(IEnumerable lista)
        {
            if (lista == null) return null;
            Type tipo = lista.GetType().GetInterfaces().Concat(new[] { lista.GetType() })
                .Where(t => t.IsGenericType && t.GetGenericTypeDefinition() == typeof(IEnumerable<>))
                .Select(t => t.GetGenericArguments()[0]).FirstOrDefault() ?? typeof(object);
            PropertyDescriptorCollection props = TypeDescriptor.GetProperties(tipo);
            var tabla = new DataTable();
            foreach (PropertyDescriptor p in props)
                tabla.Columns.Add(p.Name, Nullable.GetUnderlyingType(p.PropertyType) ?? p.PropertyType);
            foreach (object item in lista)
                tabla.Rows.Add(props.Cast<PropertyDescriptor>().Select(p => p.GetValue(item) ?? DBNull.Value).ToArray());
            return tabla;
        }

        internal void Aplicar(GridColumn c)
        {
            DataGridViewColumn dc = GridControl?.Table.Columns[c.FieldName];
            if (dc == null) return;
            dc.HeaderText = c.Caption;
            dc.Visible = c.Visible;
            if (c.MinWidth > 0) { dc.MinimumWidth = c.MinWidth; dc.Width = Math.Max(dc.Width, c.MinWidth); }
            if (c.MaxWidth > 0 && dc.Width > c.MaxWidth) dc.Width = c.MaxWidth;
            UbicarFiltros();
        }

        /// <summary>Places each column's filter box over its column.</summary>
        private void UbicarFiltros()
        {
            DataGridView t = GridControl.Table;
            foreach (KeyValuePair<string, TextBox> f in _filtrosColumna)
            {
                DataGridViewColumn dc = t.Columns[f.Key];
                Rectangle r = dc != null && dc.Visible ? t.GetColumnDisplayRectangle(dc.Index, false) : Rectangle.Empty;
                f.Value.Visible = r.Width > 0;
                if (f.Value.Visible && f.Value.Bounds != new Rectangle(r.X, 0, r.Width, GridControl.FilterRow.Height))
                    f.Value.SetBounds(r.X, 0, r.Width, GridControl.FilterRow.Height);
            }
        }

        /// <summary>Applies the active filter, the auto-filter row (each typed text contained in its column) and the
        /// find panel (each word contained in some visible column).</summary>
        private void Filtrar()
        {
            if (_vista == null) return;
            var partes = new List<string>();
            partes.AddRange(ActiveFilter.Select(f => "(" + f.Filter.FilterString + ")"));
            foreach (KeyValuePair<string, TextBox> f in _filtrosColumna)
                if (f.Value.Text != "") partes.Add(Contiene(f.Key, f.Value.Text));
            foreach (string palabra in FindFilterText.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries))
            {
                var cols = Columns.Where(c => c.Visible).Select(c => Contiene(c.FieldName, palabra)).ToList();
                if (cols.Count > 0) partes.Add("(" + string.Join(" OR ", cols) + ")");
            }
            _vista.RowFilter = string.Join(" AND ", partes);
        }

        private static string Contiene(string campo, string texto)
        {
            string escapado = new string(texto.SelectMany(ch => ch == '\'' ? "''" : "*%[]".IndexOf(ch) >= 0 ? "[" + ch + "]" : ch.ToString()).ToArray());
            return "Convert([" + campo.Replace("]", "\\]") + "], 'System.String') LIKE '%" + escapado + "%'";
        }

        internal virtual void Formatear(DataGridViewCellFormattingEventArgs e)
        {
            if (CustomDrawCell == null) return;
            GridColumn col = Columns[GridControl.Table.Columns[e.ColumnIndex].DataPropertyName];
            var args = new RowCellCustomDrawEventArgs { RowHandle = e.RowIndex, Column = col, CellValue = e.Value, DisplayText = Convert.ToString(e.Value) };
            // Only Appearance.BackColor is taken back here, and a changed DisplayText or ForeColor
            // is ignored, whereas DevExpress draws the cell with the text and colours the handler
            // sets.
            CustomDrawCell(this, args);
            if (!args.Appearance.BackColor.IsEmpty) e.CellStyle.BackColor = args.Appearance.BackColor;
        }

        /// <summary>The focused row, AutoFilterRowHandle while a filter box holds the focus, InvalidRowHandle when there are no rows.</summary>
        public int FocusedRowHandle
        {
            get
            {
                if (GridControl == null) return GridControl.InvalidRowHandle;
                if (_filtrosColumna.Values.Any(t => t.Focused)) return GridControl.AutoFilterRowHandle;
                DataGridViewRow fila = GridControl.Table.CurrentRow;
                if (fila != null) return fila.Index;
                return RowCount > 0 ? 0 : GridControl.InvalidRowHandle;
            }
            set
            {
                DataGridView t = GridControl.Table;
                DataGridViewColumn primera = t.Columns.Cast<DataGridViewColumn>().FirstOrDefault(c => c.Visible);
                // Handles outside the rows, AutoFilterRowHandle among them, are ignored here,
                // whereas in DevExpress setting AutoFilterRowHandle moves the focus to the
                // auto-filter row.
                if (value >= 0 && value < t.Rows.Count && primera != null) t.CurrentCell = t.Rows[value].Cells[primera.Index];
            }
        }

        /// <summary>The value of the column in the row; null for a handle that is no row.</summary>
        public object GetRowCellValue(int rowHandle, GridColumn column)
        {
            if (_vista == null || column == null || rowHandle < 0 || rowHandle >= _vista.Count) return null;
            return _vista[rowHandle][column.FieldName];
        }

        public string GetRowCellDisplayText(int rowHandle, GridColumn column)
        {
            object valor = GetRowCellValue(rowHandle, column);
            return valor == null || valor is DBNull ? "" : Convert.ToString(valor);
        }
    }
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsView
    {
        internal Action Cambio;
        private bool _autoFilter;
        public bool ShowAutoFilterRow { get { return _autoFilter; } set { _autoFilter = value; Cambio?.Invoke(); } }
        /// <summary>
        /// ShowGroupPanel and ShowHorzLines are only stored in this stub, and the cells always get
        /// single borders, whereas DevExpress shows the group panel and the horizontal lines only
        /// when these are true.
        /// </summary>
        public bool ShowGroupPanel { get; set; } = true;
        public bool ShowHorzLines { get; set; } = true;
    }

    public class RowStyleEventArgs : EventArgs
    {
        public RowStyleEventArgs(int rowHandle) { RowHandle = rowHandle; }
        public int RowHandle { get; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
    }

    public delegate void RowStyleEventHandler(object sender, RowStyleEventArgs e);

    public class GridView : ColumnView
    {
        public GridView() { OptionsView.Cambio = MostrarPaneles; }

        public GridOptionsView OptionsView { get; } = new GridOptionsView();

        /// <summary>Asked for each row drawn; the colours set are the row's.</summary>
        public event RowStyleEventHandler RowStyle;

        internal override bool AutoFilterVisible => OptionsView.ShowAutoFilterRow;

        internal override void Conectar(GridControl grid)
        {
            base.Conectar(grid);
            grid.Table.CellBorderStyle = DataGridViewCellBorderStyle.Single;
        }

        internal override void Formatear(DataGridViewCellFormattingEventArgs e)
        {
            if (RowStyle != null)
            {
                var args = new RowStyleEventArgs(e.RowIndex);
                RowStyle(this, args);
                if (!args.Appearance.BackColor.IsEmpty) e.CellStyle.BackColor = args.Appearance.BackColor;
                if (!args.Appearance.ForeColor.IsEmpty) e.CellStyle.ForeColor = args.Appearance.ForeColor;
            }
            base.Formatear(e);
        }
    }
}
