namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	partial class CatarticulosDataGridViewBase
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		protected System.Windows.Forms.DataGridView uxCatarticulosDataGridView;
		protected System.Windows.Forms.ErrorProvider uxCatarticulosErrorProvider;
		protected System.Windows.Forms.BindingSource uxCatarticulosBindingSource;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxIdCatalogoDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxIdarticuloDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxNcmDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxIdUnidadDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxCantidadDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxPreciounitarioDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxEstadisticaDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxValorrelacionestadisticaDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxIdPaisDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxEstadoMercDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxSufijosDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxDescripcionDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxBiendeusoDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxCodprorrateoDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxInsumostempDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxInsumosaconsDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxCancelacionesDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxCancCantidadDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxCancnroitemDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxCancnrosubitemDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxDerespDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxValorderespDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxLapiDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxKgnetoDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxFobDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxItfillerDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxOtrosDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxCodigoeanDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxArtKgUnitarioDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxOnccaCategoriaDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxOnccaCortesDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxUsuarioDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxFechaDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxEstadoDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxIdpaisprocDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxNaladisaDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxDescripcionMariaDataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion1DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion2DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion3DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion4DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion5DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion6DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion7DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion8DataGridViewColumn;
		protected System.Windows.Forms.DataGridViewTextBoxColumn uxObservacion9DataGridViewColumn;

		/// <summary> 
		/// Designer generated code.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.uxCatarticulosDataGridView = new System.Windows.Forms.DataGridView();
			this.uxCatarticulosBindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.uxCatarticulosErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
			this.uxIdCatalogoDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxIdarticuloDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxNcmDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxIdUnidadDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxCantidadDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxPreciounitarioDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxEstadisticaDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxValorrelacionestadisticaDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxIdPaisDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxEstadoMercDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxSufijosDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxDescripcionDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxBiendeusoDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxCodprorrateoDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxInsumostempDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxInsumosaconsDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxCancelacionesDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxCancCantidadDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxCancnroitemDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxCancnrosubitemDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxDerespDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxValorderespDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxLapiDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxKgnetoDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxFobDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxItfillerDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxOtrosDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxCodigoeanDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxArtKgUnitarioDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxOnccaCategoriaDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxOnccaCortesDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxUsuarioDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxFechaDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxEstadoDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxIdpaisprocDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxNaladisaDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxDescripcionMariaDataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion1DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion2DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion3DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion4DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion5DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion6DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion7DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion8DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			this.uxObservacion9DataGridViewColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
			((System.ComponentModel.ISupportInitialize)(this.uxCatarticulosDataGridView)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.uxCatarticulosBindingSource)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.uxCatarticulosErrorProvider)).BeginInit();
			this.SuspendLayout();
			// 
			// uxCatarticulosErrorProvider
			// 
			this.uxCatarticulosErrorProvider.ContainerControl = this;
			this.uxCatarticulosErrorProvider.DataSource = this.uxCatarticulosBindingSource;
			// 
			// uxCatarticulosDataGridView
			// 
			this.uxCatarticulosDataGridView.AutoGenerateColumns = false;
			this.uxCatarticulosDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.uxCatarticulosDataGridView.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
									this.uxIdCatalogoDataGridViewColumn,
									this.uxIdarticuloDataGridViewColumn,
									this.uxNcmDataGridViewColumn,
									this.uxIdUnidadDataGridViewColumn,
									this.uxCantidadDataGridViewColumn,
									this.uxPreciounitarioDataGridViewColumn,
									this.uxEstadisticaDataGridViewColumn,
									this.uxValorrelacionestadisticaDataGridViewColumn,
									this.uxIdPaisDataGridViewColumn,
									this.uxEstadoMercDataGridViewColumn,
									this.uxSufijosDataGridViewColumn,
									this.uxDescripcionDataGridViewColumn,
									this.uxBiendeusoDataGridViewColumn,
									this.uxCodprorrateoDataGridViewColumn,
									this.uxInsumostempDataGridViewColumn,
									this.uxInsumosaconsDataGridViewColumn,
									this.uxCancelacionesDataGridViewColumn,
									this.uxCancCantidadDataGridViewColumn,
									this.uxCancnroitemDataGridViewColumn,
									this.uxCancnrosubitemDataGridViewColumn,
									this.uxDerespDataGridViewColumn,
									this.uxValorderespDataGridViewColumn,
									this.uxLapiDataGridViewColumn,
									this.uxKgnetoDataGridViewColumn,
									this.uxFobDataGridViewColumn,
									this.uxItfillerDataGridViewColumn,
									this.uxOtrosDataGridViewColumn,
									this.uxCodigoeanDataGridViewColumn,
									this.uxArtKgUnitarioDataGridViewColumn,
									this.uxOnccaCategoriaDataGridViewColumn,
									this.uxOnccaCortesDataGridViewColumn,
									this.uxUsuarioDataGridViewColumn,
									this.uxFechaDataGridViewColumn,
									this.uxEstadoDataGridViewColumn,
									this.uxIdpaisprocDataGridViewColumn,
									this.uxNaladisaDataGridViewColumn,
									this.uxDescripcionMariaDataGridViewColumn,
									this.uxObservacion1DataGridViewColumn,
									this.uxObservacion2DataGridViewColumn,
									this.uxObservacion3DataGridViewColumn,
									this.uxObservacion4DataGridViewColumn,
									this.uxObservacion5DataGridViewColumn,
									this.uxObservacion6DataGridViewColumn,
									this.uxObservacion7DataGridViewColumn,
									this.uxObservacion8DataGridViewColumn,
									this.uxObservacion9DataGridViewColumn});
			this.uxCatarticulosDataGridView.Dock = System.Windows.Forms.DockStyle.Fill;
			this.uxCatarticulosDataGridView.Location = new System.Drawing.Point(0, 0);
			this.uxCatarticulosDataGridView.Name = "uxCatarticulosDataGridView";
			this.uxCatarticulosDataGridView.Size = new System.Drawing.Size(470, 300);
			this.uxCatarticulosDataGridView.TabIndex = 0;
			this.uxCatarticulosDataGridView.BackgroundColor = System.Drawing.Color.WhiteSmoke;
			this.uxCatarticulosDataGridView.EnableHeadersVisualStyles = false;
			this.uxCatarticulosDataGridView.DataError += new System.Windows.Forms.DataGridViewDataErrorEventHandler (this.OnCatarticulosDataGridViewDataError);
			this.uxCatarticulosDataGridView.CellValueNeeded += new System.Windows.Forms.DataGridViewCellValueEventHandler (this.OnCatarticulosDataGridViewCellValueNeeded);
			this.uxCatarticulosDataGridView.CellValuePushed += new System.Windows.Forms.DataGridViewCellValueEventHandler (this.OnCatarticulosDataGridViewCellValuePushed);
			//
			// uxIdCatalogoDataGridViewColumn
			//
			this.uxIdCatalogoDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxIdCatalogoDataGridViewColumn.DataPropertyName = "IdCatalogo";
			this.uxIdCatalogoDataGridViewColumn.HeaderText = "IdCatalogo";
			this.uxIdCatalogoDataGridViewColumn.Name = "uxIdCatalogoDataGridViewColumn";
			this.uxIdCatalogoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxIdCatalogoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxIdCatalogoDataGridViewColumn.ReadOnly = false;

			//
			// uxIdarticuloDataGridViewColumn
			//
			this.uxIdarticuloDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxIdarticuloDataGridViewColumn.DataPropertyName = "Idarticulo";
			this.uxIdarticuloDataGridViewColumn.HeaderText = "Idarticulo";
			this.uxIdarticuloDataGridViewColumn.Name = "uxIdarticuloDataGridViewColumn";
			this.uxIdarticuloDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxIdarticuloDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxIdarticuloDataGridViewColumn.ReadOnly = false;

			//
			// uxNcmDataGridViewColumn
			//
			this.uxNcmDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxNcmDataGridViewColumn.DataPropertyName = "Ncm";
			this.uxNcmDataGridViewColumn.HeaderText = "Ncm";
			this.uxNcmDataGridViewColumn.Name = "uxNcmDataGridViewColumn";
			this.uxNcmDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxNcmDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxNcmDataGridViewColumn.ReadOnly = false;

			//
			// uxIdUnidadDataGridViewColumn
			//
			this.uxIdUnidadDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxIdUnidadDataGridViewColumn.DataPropertyName = "IdUnidad";
			this.uxIdUnidadDataGridViewColumn.HeaderText = "IdUnidad";
			this.uxIdUnidadDataGridViewColumn.Name = "uxIdUnidadDataGridViewColumn";
			this.uxIdUnidadDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxIdUnidadDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxIdUnidadDataGridViewColumn.ReadOnly = false;

			//
			// uxCantidadDataGridViewColumn
			//
			this.uxCantidadDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxCantidadDataGridViewColumn.DataPropertyName = "Cantidad";
			this.uxCantidadDataGridViewColumn.HeaderText = "Cantidad";
			this.uxCantidadDataGridViewColumn.Name = "uxCantidadDataGridViewColumn";
			this.uxCantidadDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxCantidadDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxCantidadDataGridViewColumn.ReadOnly = false;

			//
			// uxPreciounitarioDataGridViewColumn
			//
			this.uxPreciounitarioDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxPreciounitarioDataGridViewColumn.DataPropertyName = "Preciounitario";
			this.uxPreciounitarioDataGridViewColumn.HeaderText = "Preciounitario";
			this.uxPreciounitarioDataGridViewColumn.Name = "uxPreciounitarioDataGridViewColumn";
			this.uxPreciounitarioDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxPreciounitarioDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxPreciounitarioDataGridViewColumn.ReadOnly = false;

			//
			// uxEstadisticaDataGridViewColumn
			//
			this.uxEstadisticaDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxEstadisticaDataGridViewColumn.DataPropertyName = "Estadistica";
			this.uxEstadisticaDataGridViewColumn.HeaderText = "Estadistica";
			this.uxEstadisticaDataGridViewColumn.Name = "uxEstadisticaDataGridViewColumn";
			this.uxEstadisticaDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxEstadisticaDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxEstadisticaDataGridViewColumn.ReadOnly = false;

			//
			// uxValorrelacionestadisticaDataGridViewColumn
			//
			this.uxValorrelacionestadisticaDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxValorrelacionestadisticaDataGridViewColumn.DataPropertyName = "Valorrelacionestadistica";
			this.uxValorrelacionestadisticaDataGridViewColumn.HeaderText = "Valorrelacionestadistica";
			this.uxValorrelacionestadisticaDataGridViewColumn.Name = "uxValorrelacionestadisticaDataGridViewColumn";
			this.uxValorrelacionestadisticaDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxValorrelacionestadisticaDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxValorrelacionestadisticaDataGridViewColumn.ReadOnly = false;

			//
			// uxIdPaisDataGridViewColumn
			//
			this.uxIdPaisDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxIdPaisDataGridViewColumn.DataPropertyName = "IdPais";
			this.uxIdPaisDataGridViewColumn.HeaderText = "IdPais";
			this.uxIdPaisDataGridViewColumn.Name = "uxIdPaisDataGridViewColumn";
			this.uxIdPaisDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxIdPaisDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxIdPaisDataGridViewColumn.ReadOnly = false;

			//
			// uxEstadoMercDataGridViewColumn
			//
			this.uxEstadoMercDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxEstadoMercDataGridViewColumn.DataPropertyName = "EstadoMerc";
			this.uxEstadoMercDataGridViewColumn.HeaderText = "EstadoMerc";
			this.uxEstadoMercDataGridViewColumn.Name = "uxEstadoMercDataGridViewColumn";
			this.uxEstadoMercDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxEstadoMercDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxEstadoMercDataGridViewColumn.ReadOnly = false;

			//
			// uxSufijosDataGridViewColumn
			//
			this.uxSufijosDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxSufijosDataGridViewColumn.DataPropertyName = "Sufijos";
			this.uxSufijosDataGridViewColumn.HeaderText = "Sufijos";
			this.uxSufijosDataGridViewColumn.Name = "uxSufijosDataGridViewColumn";
			this.uxSufijosDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxSufijosDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxSufijosDataGridViewColumn.ReadOnly = false;

			//
			// uxDescripcionDataGridViewColumn
			//
			this.uxDescripcionDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxDescripcionDataGridViewColumn.DataPropertyName = "Descripcion";
			this.uxDescripcionDataGridViewColumn.HeaderText = "Descripcion";
			this.uxDescripcionDataGridViewColumn.Name = "uxDescripcionDataGridViewColumn";
			this.uxDescripcionDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxDescripcionDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxDescripcionDataGridViewColumn.ReadOnly = false;

			//
			// uxBiendeusoDataGridViewColumn
			//
			this.uxBiendeusoDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxBiendeusoDataGridViewColumn.DataPropertyName = "Biendeuso";
			this.uxBiendeusoDataGridViewColumn.HeaderText = "Biendeuso";
			this.uxBiendeusoDataGridViewColumn.Name = "uxBiendeusoDataGridViewColumn";
			this.uxBiendeusoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxBiendeusoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxBiendeusoDataGridViewColumn.ReadOnly = false;

			//
			// uxCodprorrateoDataGridViewColumn
			//
			this.uxCodprorrateoDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxCodprorrateoDataGridViewColumn.DataPropertyName = "Codprorrateo";
			this.uxCodprorrateoDataGridViewColumn.HeaderText = "Codprorrateo";
			this.uxCodprorrateoDataGridViewColumn.Name = "uxCodprorrateoDataGridViewColumn";
			this.uxCodprorrateoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxCodprorrateoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxCodprorrateoDataGridViewColumn.ReadOnly = false;

			//
			// uxInsumostempDataGridViewColumn
			//
			this.uxInsumostempDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxInsumostempDataGridViewColumn.DataPropertyName = "Insumostemp";
			this.uxInsumostempDataGridViewColumn.HeaderText = "Insumostemp";
			this.uxInsumostempDataGridViewColumn.Name = "uxInsumostempDataGridViewColumn";
			this.uxInsumostempDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxInsumostempDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxInsumostempDataGridViewColumn.ReadOnly = false;

			//
			// uxInsumosaconsDataGridViewColumn
			//
			this.uxInsumosaconsDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxInsumosaconsDataGridViewColumn.DataPropertyName = "Insumosacons";
			this.uxInsumosaconsDataGridViewColumn.HeaderText = "Insumosacons";
			this.uxInsumosaconsDataGridViewColumn.Name = "uxInsumosaconsDataGridViewColumn";
			this.uxInsumosaconsDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxInsumosaconsDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxInsumosaconsDataGridViewColumn.ReadOnly = false;

			//
			// uxCancelacionesDataGridViewColumn
			//
			this.uxCancelacionesDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxCancelacionesDataGridViewColumn.DataPropertyName = "Cancelaciones";
			this.uxCancelacionesDataGridViewColumn.HeaderText = "Cancelaciones";
			this.uxCancelacionesDataGridViewColumn.Name = "uxCancelacionesDataGridViewColumn";
			this.uxCancelacionesDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxCancelacionesDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxCancelacionesDataGridViewColumn.ReadOnly = false;

			//
			// uxCancCantidadDataGridViewColumn
			//
			this.uxCancCantidadDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxCancCantidadDataGridViewColumn.DataPropertyName = "CancCantidad";
			this.uxCancCantidadDataGridViewColumn.HeaderText = "CancCantidad";
			this.uxCancCantidadDataGridViewColumn.Name = "uxCancCantidadDataGridViewColumn";
			this.uxCancCantidadDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxCancCantidadDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxCancCantidadDataGridViewColumn.ReadOnly = false;

			//
			// uxCancnroitemDataGridViewColumn
			//
			this.uxCancnroitemDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxCancnroitemDataGridViewColumn.DataPropertyName = "Cancnroitem";
			this.uxCancnroitemDataGridViewColumn.HeaderText = "Cancnroitem";
			this.uxCancnroitemDataGridViewColumn.Name = "uxCancnroitemDataGridViewColumn";
			this.uxCancnroitemDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxCancnroitemDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxCancnroitemDataGridViewColumn.ReadOnly = false;

			//
			// uxCancnrosubitemDataGridViewColumn
			//
			this.uxCancnrosubitemDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxCancnrosubitemDataGridViewColumn.DataPropertyName = "Cancnrosubitem";
			this.uxCancnrosubitemDataGridViewColumn.HeaderText = "Cancnrosubitem";
			this.uxCancnrosubitemDataGridViewColumn.Name = "uxCancnrosubitemDataGridViewColumn";
			this.uxCancnrosubitemDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxCancnrosubitemDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxCancnrosubitemDataGridViewColumn.ReadOnly = false;

			//
			// uxDerespDataGridViewColumn
			//
			this.uxDerespDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxDerespDataGridViewColumn.DataPropertyName = "Deresp";
			this.uxDerespDataGridViewColumn.HeaderText = "Deresp";
			this.uxDerespDataGridViewColumn.Name = "uxDerespDataGridViewColumn";
			this.uxDerespDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxDerespDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxDerespDataGridViewColumn.ReadOnly = false;

			//
			// uxValorderespDataGridViewColumn
			//
			this.uxValorderespDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxValorderespDataGridViewColumn.DataPropertyName = "Valorderesp";
			this.uxValorderespDataGridViewColumn.HeaderText = "Valorderesp";
			this.uxValorderespDataGridViewColumn.Name = "uxValorderespDataGridViewColumn";
			this.uxValorderespDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxValorderespDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxValorderespDataGridViewColumn.ReadOnly = false;

			//
			// uxLapiDataGridViewColumn
			//
			this.uxLapiDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxLapiDataGridViewColumn.DataPropertyName = "Lapi";
			this.uxLapiDataGridViewColumn.HeaderText = "Lapi";
			this.uxLapiDataGridViewColumn.Name = "uxLapiDataGridViewColumn";
			this.uxLapiDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxLapiDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxLapiDataGridViewColumn.ReadOnly = false;

			//
			// uxKgnetoDataGridViewColumn
			//
			this.uxKgnetoDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxKgnetoDataGridViewColumn.DataPropertyName = "Kgneto";
			this.uxKgnetoDataGridViewColumn.HeaderText = "Kgneto";
			this.uxKgnetoDataGridViewColumn.Name = "uxKgnetoDataGridViewColumn";
			this.uxKgnetoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxKgnetoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxKgnetoDataGridViewColumn.ReadOnly = false;

			//
			// uxFobDataGridViewColumn
			//
			this.uxFobDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxFobDataGridViewColumn.DataPropertyName = "Fob";
			this.uxFobDataGridViewColumn.HeaderText = "Fob";
			this.uxFobDataGridViewColumn.Name = "uxFobDataGridViewColumn";
			this.uxFobDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxFobDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxFobDataGridViewColumn.ReadOnly = false;

			//
			// uxItfillerDataGridViewColumn
			//
			this.uxItfillerDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxItfillerDataGridViewColumn.DataPropertyName = "Itfiller";
			this.uxItfillerDataGridViewColumn.HeaderText = "Itfiller";
			this.uxItfillerDataGridViewColumn.Name = "uxItfillerDataGridViewColumn";
			this.uxItfillerDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxItfillerDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxItfillerDataGridViewColumn.ReadOnly = false;

			//
			// uxOtrosDataGridViewColumn
			//
			this.uxOtrosDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxOtrosDataGridViewColumn.DataPropertyName = "Otros";
			this.uxOtrosDataGridViewColumn.HeaderText = "Otros";
			this.uxOtrosDataGridViewColumn.Name = "uxOtrosDataGridViewColumn";
			this.uxOtrosDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxOtrosDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxOtrosDataGridViewColumn.ReadOnly = false;

			//
			// uxCodigoeanDataGridViewColumn
			//
			this.uxCodigoeanDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxCodigoeanDataGridViewColumn.DataPropertyName = "Codigoean";
			this.uxCodigoeanDataGridViewColumn.HeaderText = "Codigoean";
			this.uxCodigoeanDataGridViewColumn.Name = "uxCodigoeanDataGridViewColumn";
			this.uxCodigoeanDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxCodigoeanDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxCodigoeanDataGridViewColumn.ReadOnly = false;

			//
			// uxArtKgUnitarioDataGridViewColumn
			//
			this.uxArtKgUnitarioDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxArtKgUnitarioDataGridViewColumn.DataPropertyName = "ArtKgUnitario";
			this.uxArtKgUnitarioDataGridViewColumn.HeaderText = "ArtKgUnitario";
			this.uxArtKgUnitarioDataGridViewColumn.Name = "uxArtKgUnitarioDataGridViewColumn";
			this.uxArtKgUnitarioDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxArtKgUnitarioDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxArtKgUnitarioDataGridViewColumn.ReadOnly = false;

			//
			// uxOnccaCategoriaDataGridViewColumn
			//
			this.uxOnccaCategoriaDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxOnccaCategoriaDataGridViewColumn.DataPropertyName = "OnccaCategoria";
			this.uxOnccaCategoriaDataGridViewColumn.HeaderText = "OnccaCategoria";
			this.uxOnccaCategoriaDataGridViewColumn.Name = "uxOnccaCategoriaDataGridViewColumn";
			this.uxOnccaCategoriaDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxOnccaCategoriaDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxOnccaCategoriaDataGridViewColumn.ReadOnly = false;

			//
			// uxOnccaCortesDataGridViewColumn
			//
			this.uxOnccaCortesDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxOnccaCortesDataGridViewColumn.DataPropertyName = "OnccaCortes";
			this.uxOnccaCortesDataGridViewColumn.HeaderText = "OnccaCortes";
			this.uxOnccaCortesDataGridViewColumn.Name = "uxOnccaCortesDataGridViewColumn";
			this.uxOnccaCortesDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxOnccaCortesDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxOnccaCortesDataGridViewColumn.ReadOnly = false;

			//
			// uxUsuarioDataGridViewColumn
			//
			this.uxUsuarioDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxUsuarioDataGridViewColumn.DataPropertyName = "Usuario";
			this.uxUsuarioDataGridViewColumn.HeaderText = "Usuario";
			this.uxUsuarioDataGridViewColumn.Name = "uxUsuarioDataGridViewColumn";
			this.uxUsuarioDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxUsuarioDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxUsuarioDataGridViewColumn.ReadOnly = false;

			//
			// uxFechaDataGridViewColumn
			//
			this.uxFechaDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxFechaDataGridViewColumn.DataPropertyName = "Fecha";
			this.uxFechaDataGridViewColumn.HeaderText = "Fecha";
			this.uxFechaDataGridViewColumn.Name = "uxFechaDataGridViewColumn";
			this.uxFechaDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxFechaDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxFechaDataGridViewColumn.ReadOnly = false;

			//
			// uxEstadoDataGridViewColumn
			//
			this.uxEstadoDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxEstadoDataGridViewColumn.DataPropertyName = "Estado";
			this.uxEstadoDataGridViewColumn.HeaderText = "Estado";
			this.uxEstadoDataGridViewColumn.Name = "uxEstadoDataGridViewColumn";
			this.uxEstadoDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxEstadoDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxEstadoDataGridViewColumn.ReadOnly = false;

			//
			// uxIdpaisprocDataGridViewColumn
			//
			this.uxIdpaisprocDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxIdpaisprocDataGridViewColumn.DataPropertyName = "Idpaisproc";
			this.uxIdpaisprocDataGridViewColumn.HeaderText = "Idpaisproc";
			this.uxIdpaisprocDataGridViewColumn.Name = "uxIdpaisprocDataGridViewColumn";
			this.uxIdpaisprocDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxIdpaisprocDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxIdpaisprocDataGridViewColumn.ReadOnly = false;

			//
			// uxNaladisaDataGridViewColumn
			//
			this.uxNaladisaDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxNaladisaDataGridViewColumn.DataPropertyName = "Naladisa";
			this.uxNaladisaDataGridViewColumn.HeaderText = "Naladisa";
			this.uxNaladisaDataGridViewColumn.Name = "uxNaladisaDataGridViewColumn";
			this.uxNaladisaDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxNaladisaDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxNaladisaDataGridViewColumn.ReadOnly = false;

			//
			// uxDescripcionMariaDataGridViewColumn
			//
			this.uxDescripcionMariaDataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxDescripcionMariaDataGridViewColumn.DataPropertyName = "DescripcionMaria";
			this.uxDescripcionMariaDataGridViewColumn.HeaderText = "DescripcionMaria";
			this.uxDescripcionMariaDataGridViewColumn.Name = "uxDescripcionMariaDataGridViewColumn";
			this.uxDescripcionMariaDataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxDescripcionMariaDataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxDescripcionMariaDataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion1DataGridViewColumn
			//
			this.uxObservacion1DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion1DataGridViewColumn.DataPropertyName = "Observacion1";
			this.uxObservacion1DataGridViewColumn.HeaderText = "Observacion1";
			this.uxObservacion1DataGridViewColumn.Name = "uxObservacion1DataGridViewColumn";
			this.uxObservacion1DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion1DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion1DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion2DataGridViewColumn
			//
			this.uxObservacion2DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion2DataGridViewColumn.DataPropertyName = "Observacion2";
			this.uxObservacion2DataGridViewColumn.HeaderText = "Observacion2";
			this.uxObservacion2DataGridViewColumn.Name = "uxObservacion2DataGridViewColumn";
			this.uxObservacion2DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion2DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion2DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion3DataGridViewColumn
			//
			this.uxObservacion3DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion3DataGridViewColumn.DataPropertyName = "Observacion3";
			this.uxObservacion3DataGridViewColumn.HeaderText = "Observacion3";
			this.uxObservacion3DataGridViewColumn.Name = "uxObservacion3DataGridViewColumn";
			this.uxObservacion3DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion3DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion3DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion4DataGridViewColumn
			//
			this.uxObservacion4DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion4DataGridViewColumn.DataPropertyName = "Observacion4";
			this.uxObservacion4DataGridViewColumn.HeaderText = "Observacion4";
			this.uxObservacion4DataGridViewColumn.Name = "uxObservacion4DataGridViewColumn";
			this.uxObservacion4DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion4DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion4DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion5DataGridViewColumn
			//
			this.uxObservacion5DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion5DataGridViewColumn.DataPropertyName = "Observacion5";
			this.uxObservacion5DataGridViewColumn.HeaderText = "Observacion5";
			this.uxObservacion5DataGridViewColumn.Name = "uxObservacion5DataGridViewColumn";
			this.uxObservacion5DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion5DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion5DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion6DataGridViewColumn
			//
			this.uxObservacion6DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion6DataGridViewColumn.DataPropertyName = "Observacion6";
			this.uxObservacion6DataGridViewColumn.HeaderText = "Observacion6";
			this.uxObservacion6DataGridViewColumn.Name = "uxObservacion6DataGridViewColumn";
			this.uxObservacion6DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion6DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion6DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion7DataGridViewColumn
			//
			this.uxObservacion7DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion7DataGridViewColumn.DataPropertyName = "Observacion7";
			this.uxObservacion7DataGridViewColumn.HeaderText = "Observacion7";
			this.uxObservacion7DataGridViewColumn.Name = "uxObservacion7DataGridViewColumn";
			this.uxObservacion7DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion7DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion7DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion8DataGridViewColumn
			//
			this.uxObservacion8DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion8DataGridViewColumn.DataPropertyName = "Observacion8";
			this.uxObservacion8DataGridViewColumn.HeaderText = "Observacion8";
			this.uxObservacion8DataGridViewColumn.Name = "uxObservacion8DataGridViewColumn";
			this.uxObservacion8DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion8DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion8DataGridViewColumn.ReadOnly = false;

			//
			// uxObservacion9DataGridViewColumn
			//
			this.uxObservacion9DataGridViewColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells;
			this.uxObservacion9DataGridViewColumn.DataPropertyName = "Observacion9";
			this.uxObservacion9DataGridViewColumn.HeaderText = "Observacion9";
			this.uxObservacion9DataGridViewColumn.Name = "uxObservacion9DataGridViewColumn";
			this.uxObservacion9DataGridViewColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.uxObservacion9DataGridViewColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			this.uxObservacion9DataGridViewColumn.ReadOnly = false;

			//
			// CatarticulosDataGridView
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.uxCatarticulosDataGridView);
			this.Name = "CatarticulosDataGridView";
			this.Size = new System.Drawing.Size(470, 300);
			((System.ComponentModel.ISupportInitialize)(this.uxCatarticulosErrorProvider)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.uxCatarticulosDataGridView)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.uxCatarticulosBindingSource)).EndInit();
			this.ResumeLayout(false);

		}

	}
}
