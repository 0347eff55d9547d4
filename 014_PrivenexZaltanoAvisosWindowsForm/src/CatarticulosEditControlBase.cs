/*
 * Lays out an edit form for one Catarticulos entity as a scrolling column of label and input rows,
 * and keeps each input two-way bound to the entity property of the same name. The constructor
 * builds the controls through InitializeComponent, then hooks the binding source's
 * CurrentItemChanged event and passes the error provider to ErrorProviderDataSource.Attach. A
 * caller hands over an entity through the Catarticulos property. Its setter points the shared
 * BindingSource at that entity and rebuilds every binding, and binding-source change events run
 * the entity's Validate method. Paired Visible and Enabled properties let hosting or derived code
 * hide a row or lock an input, and because the class is abstract it is only used through
 * subclasses.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Privenex.ZaltanoAvisos.Entities;
namespace Privenex.ZaltanoAvisos.Windows.Forms
{
		/// <summary>
	/// Base UserControl for Catarticulos.
	/// </summary>
	[System.ComponentModel.DesignerCategory("code")]
	public abstract class CatarticulosEditControlBase : System.Windows.Forms.UserControl
	{
		#region Form Control members
	
		/// <summary>
		/// Creates the error provider and binding source inside the components container, so
		/// Dispose releases them, then one Label and one input per entity field. It also links the
		/// error provider to the binding source. Rows sit at fixed points: labels at x 3 and inputs
		/// at x 160, each row 26 pixels below the last. Row index 45, the ninth observation box,
		/// therefore lands at 45 × 26 = 1170. The control is only 478 × 311, so AutoScroll adds a
		/// scroll bar. Layout and both ISupportInitialize components stay suspended until the end,
		/// so the many property sets apply as one batch.
		/// </summary>
		public void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.uxErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
			this.uxBindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.uxIdCatalogo = new System.Windows.Forms.TextBox();
			this.uxIdCatalogoLabel = new System.Windows.Forms.Label();
			this.uxIdarticulo = new System.Windows.Forms.TextBox();
			this.uxIdarticuloLabel = new System.Windows.Forms.Label();
			this.uxNcm = new System.Windows.Forms.TextBox();
			this.uxNcmLabel = new System.Windows.Forms.Label();
			this.uxIdUnidad = new System.Windows.Forms.TextBox();
			this.uxIdUnidadLabel = new System.Windows.Forms.Label();
			this.uxCantidad = new System.Windows.Forms.TextBox();
			this.uxCantidadLabel = new System.Windows.Forms.Label();
			this.uxPreciounitario = new System.Windows.Forms.TextBox();
			this.uxPreciounitarioLabel = new System.Windows.Forms.Label();
			this.uxEstadistica = new System.Windows.Forms.TextBox();
			this.uxEstadisticaLabel = new System.Windows.Forms.Label();
			this.uxValorrelacionestadistica = new System.Windows.Forms.TextBox();
			this.uxValorrelacionestadisticaLabel = new System.Windows.Forms.Label();
			this.uxIdPais = new System.Windows.Forms.TextBox();
			this.uxIdPaisLabel = new System.Windows.Forms.Label();
			this.uxEstadoMerc = new System.Windows.Forms.TextBox();
			this.uxEstadoMercLabel = new System.Windows.Forms.Label();
			this.uxSufijos = new System.Windows.Forms.TextBox();
			this.uxSufijosLabel = new System.Windows.Forms.Label();
			this.uxDescripcion = new System.Windows.Forms.TextBox();
			this.uxDescripcionLabel = new System.Windows.Forms.Label();
			this.uxBiendeuso = new System.Windows.Forms.TextBox();
			this.uxBiendeusoLabel = new System.Windows.Forms.Label();
			this.uxCodprorrateo = new System.Windows.Forms.TextBox();
			this.uxCodprorrateoLabel = new System.Windows.Forms.Label();
			this.uxInsumostemp = new System.Windows.Forms.TextBox();
			this.uxInsumostempLabel = new System.Windows.Forms.Label();
			this.uxInsumosacons = new System.Windows.Forms.TextBox();
			this.uxInsumosaconsLabel = new System.Windows.Forms.Label();
			this.uxCancelaciones = new System.Windows.Forms.TextBox();
			this.uxCancelacionesLabel = new System.Windows.Forms.Label();
			this.uxCancCantidad = new System.Windows.Forms.TextBox();
			this.uxCancCantidadLabel = new System.Windows.Forms.Label();
			this.uxCancnroitem = new System.Windows.Forms.TextBox();
			this.uxCancnroitemLabel = new System.Windows.Forms.Label();
			this.uxCancnrosubitem = new System.Windows.Forms.TextBox();
			this.uxCancnrosubitemLabel = new System.Windows.Forms.Label();
			this.uxDeresp = new System.Windows.Forms.TextBox();
			this.uxDerespLabel = new System.Windows.Forms.Label();
			this.uxValorderesp = new System.Windows.Forms.TextBox();
			this.uxValorderespLabel = new System.Windows.Forms.Label();
			this.uxLapi = new System.Windows.Forms.TextBox();
			this.uxLapiLabel = new System.Windows.Forms.Label();
			this.uxKgneto = new System.Windows.Forms.TextBox();
			this.uxKgnetoLabel = new System.Windows.Forms.Label();
			this.uxFob = new System.Windows.Forms.TextBox();
			this.uxFobLabel = new System.Windows.Forms.Label();
			this.uxItfiller = new System.Windows.Forms.TextBox();
			this.uxItfillerLabel = new System.Windows.Forms.Label();
			this.uxOtros = new System.Windows.Forms.TextBox();
			this.uxOtrosLabel = new System.Windows.Forms.Label();
			this.uxCodigoean = new System.Windows.Forms.TextBox();
			this.uxCodigoeanLabel = new System.Windows.Forms.Label();
			this.uxArtKgUnitario = new System.Windows.Forms.TextBox();
			this.uxArtKgUnitarioLabel = new System.Windows.Forms.Label();
			this.uxOnccaCategoria = new System.Windows.Forms.TextBox();
			this.uxOnccaCategoriaLabel = new System.Windows.Forms.Label();
			this.uxOnccaCortes = new System.Windows.Forms.TextBox();
			this.uxOnccaCortesLabel = new System.Windows.Forms.Label();
			this.uxUsuario = new System.Windows.Forms.TextBox();
			this.uxUsuarioLabel = new System.Windows.Forms.Label();
			this.uxFecha = new System.Windows.Forms.DateTimePicker();
			this.uxFechaLabel = new System.Windows.Forms.Label();
			this.uxEstado = new System.Windows.Forms.TextBox();
			this.uxEstadoLabel = new System.Windows.Forms.Label();
			this.uxIdpaisproc = new System.Windows.Forms.TextBox();
			this.uxIdpaisprocLabel = new System.Windows.Forms.Label();
			this.uxNaladisa = new System.Windows.Forms.TextBox();
			this.uxNaladisaLabel = new System.Windows.Forms.Label();
			this.uxDescripcionMaria = new System.Windows.Forms.TextBox();
			this.uxDescripcionMariaLabel = new System.Windows.Forms.Label();
			this.uxObservacion1 = new System.Windows.Forms.TextBox();
			this.uxObservacion1Label = new System.Windows.Forms.Label();
			this.uxObservacion2 = new System.Windows.Forms.TextBox();
			this.uxObservacion2Label = new System.Windows.Forms.Label();
			this.uxObservacion3 = new System.Windows.Forms.TextBox();
			this.uxObservacion3Label = new System.Windows.Forms.Label();
			this.uxObservacion4 = new System.Windows.Forms.TextBox();
			this.uxObservacion4Label = new System.Windows.Forms.Label();
			this.uxObservacion5 = new System.Windows.Forms.TextBox();
			this.uxObservacion5Label = new System.Windows.Forms.Label();
			this.uxObservacion6 = new System.Windows.Forms.TextBox();
			this.uxObservacion6Label = new System.Windows.Forms.Label();
			this.uxObservacion7 = new System.Windows.Forms.TextBox();
			this.uxObservacion7Label = new System.Windows.Forms.Label();
			this.uxObservacion8 = new System.Windows.Forms.TextBox();
			this.uxObservacion8Label = new System.Windows.Forms.Label();
			this.uxObservacion9 = new System.Windows.Forms.TextBox();
			this.uxObservacion9Label = new System.Windows.Forms.Label();
			((System.ComponentModel.ISupportInitialize)(this.uxBindingSource)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.uxErrorProvider)).BeginInit();
			this.SuspendLayout();
			//
			// uxErrorProvider
			//
			this.uxErrorProvider.ContainerControl = this;
			this.uxErrorProvider.DataSource = this.uxBindingSource;
			//
			// uxIdCatalogoLabel
			//
			this.uxIdCatalogoLabel.Name = "uxIdCatalogoLabel";
			this.uxIdCatalogoLabel.Text = "Id Catalogo:";
			this.uxIdCatalogoLabel.Location = new System.Drawing.Point(3, 0);
			this.Controls.Add(this.uxIdCatalogoLabel);
			//
			// uxIdCatalogo
			//
			this.uxIdCatalogo.Name = "uxIdCatalogo";
			this.uxIdCatalogo.Width = 250;
			this.uxIdCatalogo.MaxLength = 20;
			this.uxIdCatalogo.Location = new System.Drawing.Point(160, 0);
			this.Controls.Add(this.uxIdCatalogo);
			//
			// uxIdarticuloLabel
			//
			this.uxIdarticuloLabel.Name = "uxIdarticuloLabel";
			this.uxIdarticuloLabel.Text = "Idarticulo:";
			this.uxIdarticuloLabel.Location = new System.Drawing.Point(3, 26);
			this.Controls.Add(this.uxIdarticuloLabel);
			//
			// uxIdarticulo
			//
			this.uxIdarticulo.Name = "uxIdarticulo";
			this.uxIdarticulo.Width = 250;
			this.uxIdarticulo.MaxLength = 80;
			this.uxIdarticulo.Location = new System.Drawing.Point(160, 26);
			this.Controls.Add(this.uxIdarticulo);
			//
			// uxNcmLabel
			//
			this.uxNcmLabel.Name = "uxNcmLabel";
			this.uxNcmLabel.Text = "Ncm:";
			this.uxNcmLabel.Location = new System.Drawing.Point(3, 52);
			this.Controls.Add(this.uxNcmLabel);
			//
			// uxNcm
			//
			this.uxNcm.Name = "uxNcm";
			this.uxNcm.Width = 250;
			this.uxNcm.MaxLength = 15;
			this.uxNcm.Location = new System.Drawing.Point(160, 52);
			this.Controls.Add(this.uxNcm);
			//
			// uxIdUnidadLabel
			//
			this.uxIdUnidadLabel.Name = "uxIdUnidadLabel";
			this.uxIdUnidadLabel.Text = "Id Unidad:";
			this.uxIdUnidadLabel.Location = new System.Drawing.Point(3, 78);
			this.Controls.Add(this.uxIdUnidadLabel);
			//
			// uxIdUnidad
			//
			this.uxIdUnidad.Name = "uxIdUnidad";
			this.uxIdUnidad.Width = 250;
			this.uxIdUnidad.MaxLength = 2;
			this.uxIdUnidad.Location = new System.Drawing.Point(160, 78);
			this.Controls.Add(this.uxIdUnidad);
			//
			// uxCantidadLabel
			//
			this.uxCantidadLabel.Name = "uxCantidadLabel";
			this.uxCantidadLabel.Text = "Cantidad:";
			this.uxCantidadLabel.Location = new System.Drawing.Point(3, 104);
			this.Controls.Add(this.uxCantidadLabel);
			//
			// uxCantidad
			//
			this.uxCantidad.Name = "uxCantidad";
			this.uxCantidad.Location = new System.Drawing.Point(160, 104);
			this.Controls.Add(this.uxCantidad);
			//
			// uxPreciounitarioLabel
			//
			this.uxPreciounitarioLabel.Name = "uxPreciounitarioLabel";
			this.uxPreciounitarioLabel.Text = "Preciounitario:";
			this.uxPreciounitarioLabel.Location = new System.Drawing.Point(3, 130);
			this.Controls.Add(this.uxPreciounitarioLabel);
			//
			// uxPreciounitario
			//
			this.uxPreciounitario.Name = "uxPreciounitario";
			this.uxPreciounitario.Location = new System.Drawing.Point(160, 130);
			this.Controls.Add(this.uxPreciounitario);
			//
			// uxEstadisticaLabel
			//
			this.uxEstadisticaLabel.Name = "uxEstadisticaLabel";
			this.uxEstadisticaLabel.Text = "Estadistica:";
			this.uxEstadisticaLabel.Location = new System.Drawing.Point(3, 156);
			this.Controls.Add(this.uxEstadisticaLabel);
			//
			// uxEstadistica
			//
			this.uxEstadistica.Name = "uxEstadistica";
			this.uxEstadistica.Width = 250;
			this.uxEstadistica.MaxLength = 2;
			this.uxEstadistica.Location = new System.Drawing.Point(160, 156);
			this.Controls.Add(this.uxEstadistica);
			//
			// uxValorrelacionestadisticaLabel
			//
			this.uxValorrelacionestadisticaLabel.Name = "uxValorrelacionestadisticaLabel";
			this.uxValorrelacionestadisticaLabel.Text = "Valorrelacionestadistica:";
			this.uxValorrelacionestadisticaLabel.Location = new System.Drawing.Point(3, 182);
			this.Controls.Add(this.uxValorrelacionestadisticaLabel);
			//
			// uxValorrelacionestadistica
			//
			this.uxValorrelacionestadistica.Name = "uxValorrelacionestadistica";
			this.uxValorrelacionestadistica.Location = new System.Drawing.Point(160, 182);
			this.Controls.Add(this.uxValorrelacionestadistica);
			//
			// uxIdPaisLabel
			//
			this.uxIdPaisLabel.Name = "uxIdPaisLabel";
			this.uxIdPaisLabel.Text = "Id Pais:";
			this.uxIdPaisLabel.Location = new System.Drawing.Point(3, 208);
			this.Controls.Add(this.uxIdPaisLabel);
			//
			// uxIdPais
			//
			this.uxIdPais.Name = "uxIdPais";
			this.uxIdPais.Width = 250;
			this.uxIdPais.MaxLength = 3;
			this.uxIdPais.Location = new System.Drawing.Point(160, 208);
			this.Controls.Add(this.uxIdPais);
			//
			// uxEstadoMercLabel
			//
			this.uxEstadoMercLabel.Name = "uxEstadoMercLabel";
			this.uxEstadoMercLabel.Text = "Estado Merc:";
			this.uxEstadoMercLabel.Location = new System.Drawing.Point(3, 234);
			this.Controls.Add(this.uxEstadoMercLabel);
			//
			// uxEstadoMerc
			//
			this.uxEstadoMerc.Name = "uxEstadoMerc";
			this.uxEstadoMerc.Width = 250;
			this.uxEstadoMerc.MaxLength = 1;
			this.uxEstadoMerc.Location = new System.Drawing.Point(160, 234);
			this.Controls.Add(this.uxEstadoMerc);
			//
			// uxSufijosLabel
			//
			this.uxSufijosLabel.Name = "uxSufijosLabel";
			this.uxSufijosLabel.Text = "Sufijos:";
			this.uxSufijosLabel.Location = new System.Drawing.Point(3, 260);
			this.Controls.Add(this.uxSufijosLabel);
			//
			// uxSufijos
			//
			this.uxSufijos.Name = "uxSufijos";
			this.uxSufijos.Width = 250;
			this.uxSufijos.MaxLength = 255;
			this.uxSufijos.Location = new System.Drawing.Point(160, 260);
			this.Controls.Add(this.uxSufijos);
			//
			// uxDescripcionLabel
			//
			this.uxDescripcionLabel.Name = "uxDescripcionLabel";
			this.uxDescripcionLabel.Text = "Descripcion:";
			this.uxDescripcionLabel.Location = new System.Drawing.Point(3, 286);
			this.Controls.Add(this.uxDescripcionLabel);
			//
			// uxDescripcion
			//
			this.uxDescripcion.Name = "uxDescripcion";
			this.uxDescripcion.Width = 250;
			this.uxDescripcion.MaxLength = 4000;
			this.uxDescripcion.Location = new System.Drawing.Point(160, 286);
			this.Controls.Add(this.uxDescripcion);
			//
			// uxBiendeusoLabel
			//
			this.uxBiendeusoLabel.Name = "uxBiendeusoLabel";
			this.uxBiendeusoLabel.Text = "Biendeuso:";
			this.uxBiendeusoLabel.Location = new System.Drawing.Point(3, 312);
			this.Controls.Add(this.uxBiendeusoLabel);
			//
			// uxBiendeuso
			//
			this.uxBiendeuso.Name = "uxBiendeuso";
			this.uxBiendeuso.Width = 250;
			this.uxBiendeuso.MaxLength = 1;
			this.uxBiendeuso.Location = new System.Drawing.Point(160, 312);
			this.Controls.Add(this.uxBiendeuso);
			//
			// uxCodprorrateoLabel
			//
			this.uxCodprorrateoLabel.Name = "uxCodprorrateoLabel";
			this.uxCodprorrateoLabel.Text = "Codprorrateo:";
			this.uxCodprorrateoLabel.Location = new System.Drawing.Point(3, 338);
			this.Controls.Add(this.uxCodprorrateoLabel);
			//
			// uxCodprorrateo
			//
			this.uxCodprorrateo.Name = "uxCodprorrateo";
			this.uxCodprorrateo.Width = 250;
			this.uxCodprorrateo.MaxLength = 30;
			this.uxCodprorrateo.Location = new System.Drawing.Point(160, 338);
			this.Controls.Add(this.uxCodprorrateo);
			//
			// uxInsumostempLabel
			//
			this.uxInsumostempLabel.Name = "uxInsumostempLabel";
			this.uxInsumostempLabel.Text = "Insumostemp:";
			this.uxInsumostempLabel.Location = new System.Drawing.Point(3, 364);
			this.Controls.Add(this.uxInsumostempLabel);
			//
			// uxInsumostemp
			//
			this.uxInsumostemp.Name = "uxInsumostemp";
			this.uxInsumostemp.Width = 250;
			this.uxInsumostemp.MaxLength = 20;
			this.uxInsumostemp.Location = new System.Drawing.Point(160, 364);
			this.Controls.Add(this.uxInsumostemp);
			//
			// uxInsumosaconsLabel
			//
			this.uxInsumosaconsLabel.Name = "uxInsumosaconsLabel";
			this.uxInsumosaconsLabel.Text = "Insumosacons:";
			this.uxInsumosaconsLabel.Location = new System.Drawing.Point(3, 390);
			this.Controls.Add(this.uxInsumosaconsLabel);
			//
			// uxInsumosacons
			//
			this.uxInsumosacons.Name = "uxInsumosacons";
			this.uxInsumosacons.Width = 250;
			this.uxInsumosacons.MaxLength = 20;
			this.uxInsumosacons.Location = new System.Drawing.Point(160, 390);
			this.Controls.Add(this.uxInsumosacons);
			//
			// uxCancelacionesLabel
			//
			this.uxCancelacionesLabel.Name = "uxCancelacionesLabel";
			this.uxCancelacionesLabel.Text = "Cancelaciones:";
			this.uxCancelacionesLabel.Location = new System.Drawing.Point(3, 416);
			this.Controls.Add(this.uxCancelacionesLabel);
			//
			// uxCancelaciones
			//
			this.uxCancelaciones.Name = "uxCancelaciones";
			this.uxCancelaciones.Width = 250;
			this.uxCancelaciones.MaxLength = 20;
			this.uxCancelaciones.Location = new System.Drawing.Point(160, 416);
			this.Controls.Add(this.uxCancelaciones);
			//
			// uxCancCantidadLabel
			//
			this.uxCancCantidadLabel.Name = "uxCancCantidadLabel";
			this.uxCancCantidadLabel.Text = "Canc Cantidad:";
			this.uxCancCantidadLabel.Location = new System.Drawing.Point(3, 442);
			this.Controls.Add(this.uxCancCantidadLabel);
			//
			// uxCancCantidad
			//
			this.uxCancCantidad.Name = "uxCancCantidad";
			this.uxCancCantidad.Width = 250;
			this.uxCancCantidad.MaxLength = 10;
			this.uxCancCantidad.Location = new System.Drawing.Point(160, 442);
			this.Controls.Add(this.uxCancCantidad);
			//
			// uxCancnroitemLabel
			//
			this.uxCancnroitemLabel.Name = "uxCancnroitemLabel";
			this.uxCancnroitemLabel.Text = "Cancnroitem:";
			this.uxCancnroitemLabel.Location = new System.Drawing.Point(3, 468);
			this.Controls.Add(this.uxCancnroitemLabel);
			//
			// uxCancnroitem
			//
			this.uxCancnroitem.Name = "uxCancnroitem";
			this.uxCancnroitem.Width = 250;
			this.uxCancnroitem.MaxLength = 15;
			this.uxCancnroitem.Location = new System.Drawing.Point(160, 468);
			this.Controls.Add(this.uxCancnroitem);
			//
			// uxCancnrosubitemLabel
			//
			this.uxCancnrosubitemLabel.Name = "uxCancnrosubitemLabel";
			this.uxCancnrosubitemLabel.Text = "Cancnrosubitem:";
			this.uxCancnrosubitemLabel.Location = new System.Drawing.Point(3, 494);
			this.Controls.Add(this.uxCancnrosubitemLabel);
			//
			// uxCancnrosubitem
			//
			this.uxCancnrosubitem.Name = "uxCancnrosubitem";
			this.uxCancnrosubitem.Width = 250;
			this.uxCancnrosubitem.MaxLength = 15;
			this.uxCancnrosubitem.Location = new System.Drawing.Point(160, 494);
			this.Controls.Add(this.uxCancnrosubitem);
			//
			// uxDerespLabel
			//
			this.uxDerespLabel.Name = "uxDerespLabel";
			this.uxDerespLabel.Text = "Deresp:";
			this.uxDerespLabel.Location = new System.Drawing.Point(3, 520);
			this.Controls.Add(this.uxDerespLabel);
			//
			// uxDeresp
			//
			this.uxDeresp.Name = "uxDeresp";
			this.uxDeresp.Width = 250;
			this.uxDeresp.MaxLength = 50;
			this.uxDeresp.Location = new System.Drawing.Point(160, 520);
			this.Controls.Add(this.uxDeresp);
			//
			// uxValorderespLabel
			//
			this.uxValorderespLabel.Name = "uxValorderespLabel";
			this.uxValorderespLabel.Text = "Valorderesp:";
			this.uxValorderespLabel.Location = new System.Drawing.Point(3, 546);
			this.Controls.Add(this.uxValorderespLabel);
			//
			// uxValorderesp
			//
			this.uxValorderesp.Name = "uxValorderesp";
			this.uxValorderesp.Width = 250;
			this.uxValorderesp.MaxLength = 50;
			this.uxValorderesp.Location = new System.Drawing.Point(160, 546);
			this.Controls.Add(this.uxValorderesp);
			//
			// uxLapiLabel
			//
			this.uxLapiLabel.Name = "uxLapiLabel";
			this.uxLapiLabel.Text = "Lapi:";
			this.uxLapiLabel.Location = new System.Drawing.Point(3, 572);
			this.Controls.Add(this.uxLapiLabel);
			//
			// uxLapi
			//
			this.uxLapi.Name = "uxLapi";
			this.uxLapi.Width = 250;
			this.uxLapi.MaxLength = 1;
			this.uxLapi.Location = new System.Drawing.Point(160, 572);
			this.Controls.Add(this.uxLapi);
			//
			// uxKgnetoLabel
			//
			this.uxKgnetoLabel.Name = "uxKgnetoLabel";
			this.uxKgnetoLabel.Text = "Kgneto:";
			this.uxKgnetoLabel.Location = new System.Drawing.Point(3, 598);
			this.Controls.Add(this.uxKgnetoLabel);
			//
			// uxKgneto
			//
			this.uxKgneto.Name = "uxKgneto";
			this.uxKgneto.Location = new System.Drawing.Point(160, 598);
			this.Controls.Add(this.uxKgneto);
			//
			// uxFobLabel
			//
			this.uxFobLabel.Name = "uxFobLabel";
			this.uxFobLabel.Text = "Fob:";
			this.uxFobLabel.Location = new System.Drawing.Point(3, 624);
			this.Controls.Add(this.uxFobLabel);
			//
			// uxFob
			//
			this.uxFob.Name = "uxFob";
			this.uxFob.Location = new System.Drawing.Point(160, 624);
			this.Controls.Add(this.uxFob);
			//
			// uxItfillerLabel
			//
			this.uxItfillerLabel.Name = "uxItfillerLabel";
			this.uxItfillerLabel.Text = "Itfiller:";
			this.uxItfillerLabel.Location = new System.Drawing.Point(3, 650);
			this.Controls.Add(this.uxItfillerLabel);
			//
			// uxItfiller
			//
			this.uxItfiller.Name = "uxItfiller";
			this.uxItfiller.Width = 250;
			this.uxItfiller.MaxLength = 15;
			this.uxItfiller.Location = new System.Drawing.Point(160, 650);
			this.Controls.Add(this.uxItfiller);
			//
			// uxOtrosLabel
			//
			this.uxOtrosLabel.Name = "uxOtrosLabel";
			this.uxOtrosLabel.Text = "Otros:";
			this.uxOtrosLabel.Location = new System.Drawing.Point(3, 676);
			this.Controls.Add(this.uxOtrosLabel);
			//
			// uxOtros
			//
			this.uxOtros.Name = "uxOtros";
			this.uxOtros.Width = 250;
			this.uxOtros.MaxLength = 1000;
			this.uxOtros.Location = new System.Drawing.Point(160, 676);
			this.Controls.Add(this.uxOtros);
			//
			// uxCodigoeanLabel
			//
			this.uxCodigoeanLabel.Name = "uxCodigoeanLabel";
			this.uxCodigoeanLabel.Text = "Codigoean:";
			this.uxCodigoeanLabel.Location = new System.Drawing.Point(3, 702);
			this.Controls.Add(this.uxCodigoeanLabel);
			//
			// uxCodigoean
			//
			this.uxCodigoean.Name = "uxCodigoean";
			this.uxCodigoean.Width = 250;
			this.uxCodigoean.MaxLength = 14;
			this.uxCodigoean.Location = new System.Drawing.Point(160, 702);
			this.Controls.Add(this.uxCodigoean);
			//
			// uxArtKgUnitarioLabel
			//
			this.uxArtKgUnitarioLabel.Name = "uxArtKgUnitarioLabel";
			this.uxArtKgUnitarioLabel.Text = "Art Kg Unitario:";
			this.uxArtKgUnitarioLabel.Location = new System.Drawing.Point(3, 728);
			this.Controls.Add(this.uxArtKgUnitarioLabel);
			//
			// uxArtKgUnitario
			//
			this.uxArtKgUnitario.Name = "uxArtKgUnitario";
			this.uxArtKgUnitario.Location = new System.Drawing.Point(160, 728);
			this.Controls.Add(this.uxArtKgUnitario);
			//
			// uxOnccaCategoriaLabel
			//
			this.uxOnccaCategoriaLabel.Name = "uxOnccaCategoriaLabel";
			this.uxOnccaCategoriaLabel.Text = "Oncca Categoria:";
			this.uxOnccaCategoriaLabel.Location = new System.Drawing.Point(3, 754);
			this.Controls.Add(this.uxOnccaCategoriaLabel);
			//
			// uxOnccaCategoria
			//
			this.uxOnccaCategoria.Name = "uxOnccaCategoria";
			this.uxOnccaCategoria.Width = 250;
			this.uxOnccaCategoria.MaxLength = 7;
			this.uxOnccaCategoria.Location = new System.Drawing.Point(160, 754);
			this.Controls.Add(this.uxOnccaCategoria);
			//
			// uxOnccaCortesLabel
			//
			this.uxOnccaCortesLabel.Name = "uxOnccaCortesLabel";
			this.uxOnccaCortesLabel.Text = "Oncca Cortes:";
			this.uxOnccaCortesLabel.Location = new System.Drawing.Point(3, 780);
			this.Controls.Add(this.uxOnccaCortesLabel);
			//
			// uxOnccaCortes
			//
			this.uxOnccaCortes.Name = "uxOnccaCortes";
			this.uxOnccaCortes.Width = 250;
			this.uxOnccaCortes.MaxLength = 7;
			this.uxOnccaCortes.Location = new System.Drawing.Point(160, 780);
			this.Controls.Add(this.uxOnccaCortes);
			//
			// uxUsuarioLabel
			//
			this.uxUsuarioLabel.Name = "uxUsuarioLabel";
			this.uxUsuarioLabel.Text = "Usuario:";
			this.uxUsuarioLabel.Location = new System.Drawing.Point(3, 806);
			this.Controls.Add(this.uxUsuarioLabel);
			//
			// uxUsuario
			//
			this.uxUsuario.Name = "uxUsuario";
			this.uxUsuario.Width = 250;
			this.uxUsuario.MaxLength = 200;
			this.uxUsuario.Location = new System.Drawing.Point(160, 806);
			this.Controls.Add(this.uxUsuario);
			//
			// uxFechaLabel
			//
			this.uxFechaLabel.Name = "uxFechaLabel";
			this.uxFechaLabel.Text = "Fecha:";
			this.uxFechaLabel.Location = new System.Drawing.Point(3, 832);
			this.Controls.Add(this.uxFechaLabel);
			//
			// uxFecha
			//
			this.uxFecha.Name = "uxFecha";
			this.uxFecha.Location = new System.Drawing.Point(160, 832);
			this.Controls.Add(this.uxFecha);
			//
			// uxEstadoLabel
			//
			this.uxEstadoLabel.Name = "uxEstadoLabel";
			this.uxEstadoLabel.Text = "Estado:";
			this.uxEstadoLabel.Location = new System.Drawing.Point(3, 858);
			this.Controls.Add(this.uxEstadoLabel);
			//
			// uxEstado
			//
			this.uxEstado.Name = "uxEstado";
			this.uxEstado.Width = 250;
			this.uxEstado.MaxLength = 20;
			this.uxEstado.Location = new System.Drawing.Point(160, 858);
			this.Controls.Add(this.uxEstado);
			//
			// uxIdpaisprocLabel
			//
			this.uxIdpaisprocLabel.Name = "uxIdpaisprocLabel";
			this.uxIdpaisprocLabel.Text = "Idpaisproc:";
			this.uxIdpaisprocLabel.Location = new System.Drawing.Point(3, 884);
			this.Controls.Add(this.uxIdpaisprocLabel);
			//
			// uxIdpaisproc
			//
			this.uxIdpaisproc.Name = "uxIdpaisproc";
			this.uxIdpaisproc.Width = 250;
			this.uxIdpaisproc.MaxLength = 4;
			this.uxIdpaisproc.Location = new System.Drawing.Point(160, 884);
			this.Controls.Add(this.uxIdpaisproc);
			//
			// uxNaladisaLabel
			//
			this.uxNaladisaLabel.Name = "uxNaladisaLabel";
			this.uxNaladisaLabel.Text = "Naladisa:";
			this.uxNaladisaLabel.Location = new System.Drawing.Point(3, 910);
			this.Controls.Add(this.uxNaladisaLabel);
			//
			// uxNaladisa
			//
			this.uxNaladisa.Name = "uxNaladisa";
			this.uxNaladisa.Width = 250;
			this.uxNaladisa.MaxLength = 10;
			this.uxNaladisa.Location = new System.Drawing.Point(160, 910);
			this.Controls.Add(this.uxNaladisa);
			//
			// uxDescripcionMariaLabel
			//
			this.uxDescripcionMariaLabel.Name = "uxDescripcionMariaLabel";
			this.uxDescripcionMariaLabel.Text = "Descripcion Maria:";
			this.uxDescripcionMariaLabel.Location = new System.Drawing.Point(3, 936);
			this.Controls.Add(this.uxDescripcionMariaLabel);
			//
			// uxDescripcionMaria
			//
			this.uxDescripcionMaria.Name = "uxDescripcionMaria";
			this.uxDescripcionMaria.Width = 250;
			this.uxDescripcionMaria.MaxLength = 400;
			this.uxDescripcionMaria.Location = new System.Drawing.Point(160, 936);
			this.Controls.Add(this.uxDescripcionMaria);
			//
			// uxObservacion1Label
			//
			this.uxObservacion1Label.Name = "uxObservacion1Label";
			this.uxObservacion1Label.Text = "Observacion1:";
			this.uxObservacion1Label.Location = new System.Drawing.Point(3, 962);
			this.Controls.Add(this.uxObservacion1Label);
			//
			// uxObservacion1
			//
			this.uxObservacion1.Name = "uxObservacion1";
			this.uxObservacion1.Width = 250;
			this.uxObservacion1.MaxLength = 4000;
			this.uxObservacion1.Location = new System.Drawing.Point(160, 962);
			this.Controls.Add(this.uxObservacion1);
			//
			// uxObservacion2Label
			//
			this.uxObservacion2Label.Name = "uxObservacion2Label";
			this.uxObservacion2Label.Text = "Observacion2:";
			this.uxObservacion2Label.Location = new System.Drawing.Point(3, 988);
			this.Controls.Add(this.uxObservacion2Label);
			//
			// uxObservacion2
			//
			this.uxObservacion2.Name = "uxObservacion2";
			this.uxObservacion2.Width = 250;
			this.uxObservacion2.MaxLength = 4000;
			this.uxObservacion2.Location = new System.Drawing.Point(160, 988);
			this.Controls.Add(this.uxObservacion2);
			//
			// uxObservacion3Label
			//
			this.uxObservacion3Label.Name = "uxObservacion3Label";
			this.uxObservacion3Label.Text = "Observacion3:";
			this.uxObservacion3Label.Location = new System.Drawing.Point(3, 1014);
			this.Controls.Add(this.uxObservacion3Label);
			//
			// uxObservacion3
			//
			this.uxObservacion3.Name = "uxObservacion3";
			this.uxObservacion3.Width = 250;
			this.uxObservacion3.MaxLength = 4000;
			this.uxObservacion3.Location = new System.Drawing.Point(160, 1014);
			this.Controls.Add(this.uxObservacion3);
			//
			// uxObservacion4Label
			//
			this.uxObservacion4Label.Name = "uxObservacion4Label";
			this.uxObservacion4Label.Text = "Observacion4:";
			this.uxObservacion4Label.Location = new System.Drawing.Point(3, 1040);
			this.Controls.Add(this.uxObservacion4Label);
			//
			// uxObservacion4
			//
			this.uxObservacion4.Name = "uxObservacion4";
			this.uxObservacion4.Width = 250;
			this.uxObservacion4.MaxLength = 4000;
			this.uxObservacion4.Location = new System.Drawing.Point(160, 1040);
			this.Controls.Add(this.uxObservacion4);
			//
			// uxObservacion5Label
			//
			this.uxObservacion5Label.Name = "uxObservacion5Label";
			this.uxObservacion5Label.Text = "Observacion5:";
			this.uxObservacion5Label.Location = new System.Drawing.Point(3, 1066);
			this.Controls.Add(this.uxObservacion5Label);
			//
			// uxObservacion5
			//
			this.uxObservacion5.Name = "uxObservacion5";
			this.uxObservacion5.Width = 250;
			this.uxObservacion5.MaxLength = 4000;
			this.uxObservacion5.Location = new System.Drawing.Point(160, 1066);
			this.Controls.Add(this.uxObservacion5);
			//
			// uxObservacion6Label
			//
			this.uxObservacion6Label.Name = "uxObservacion6Label";
			this.uxObservacion6Label.Text = "Observacion6:";
			this.uxObservacion6Label.Location = new System.Drawing.Point(3, 1092);
			this.Controls.Add(this.uxObservacion6Label);
			//
			// uxObservacion6
			//
			this.uxObservacion6.Name = "uxObservacion6";
			this.uxObservacion6.Width = 250;
			this.uxObservacion6.MaxLength = 4000;
			this.uxObservacion6.Location = new System.Drawing.Point(160, 1092);
			this.Controls.Add(this.uxObservacion6);
			//
			// uxObservacion7Label
			//
			this.uxObservacion7Label.Name = "uxObservacion7Label";
			this.uxObservacion7Label.Text = "Observacion7:";
			this.uxObservacion7Label.Location = new System.Drawing.Point(3, 1118);
			this.Controls.Add(this.uxObservacion7Label);
			//
			// uxObservacion7
			//
			this.uxObservacion7.Name = "uxObservacion7";
			this.uxObservacion7.Width = 250;
			this.uxObservacion7.MaxLength = 4000;
			this.uxObservacion7.Location = new System.Drawing.Point(160, 1118);
			this.Controls.Add(this.uxObservacion7);
			//
			// uxObservacion8Label
			//
			this.uxObservacion8Label.Name = "uxObservacion8Label";
			this.uxObservacion8Label.Text = "Observacion8:";
			this.uxObservacion8Label.Location = new System.Drawing.Point(3, 1144);
			this.Controls.Add(this.uxObservacion8Label);
			//
			// uxObservacion8
			//
			this.uxObservacion8.Name = "uxObservacion8";
			this.uxObservacion8.Width = 250;
			this.uxObservacion8.MaxLength = 4000;
			this.uxObservacion8.Location = new System.Drawing.Point(160, 1144);
			this.Controls.Add(this.uxObservacion8);
			//
			// uxObservacion9Label
			//
			this.uxObservacion9Label.Name = "uxObservacion9Label";
			this.uxObservacion9Label.Text = "Observacion9:";
			this.uxObservacion9Label.Location = new System.Drawing.Point(3, 1170);
			this.Controls.Add(this.uxObservacion9Label);
			//
			// uxObservacion9
			//
			this.uxObservacion9.Name = "uxObservacion9";
			this.uxObservacion9.Width = 250;
			this.uxObservacion9.MaxLength = 4000;
			this.uxObservacion9.Location = new System.Drawing.Point(160, 1170);
			this.Controls.Add(this.uxObservacion9);
			//
			// CatarticulosEditControlBase
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.AutoScroll = true;
			this.Name = "CatarticulosEditControlBase";
			this.Size = new System.Drawing.Size(478, 311);
			((System.ComponentModel.ISupportInitialize)(this.uxErrorProvider)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.uxBindingSource)).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
		
		/// <summary>
		/// Shows or hides one row as a unit: the setter changes the label and the text box
		/// together, while the getter reports only the text box. The Description and Category
		/// attributes place these accessors in the designer's property grid.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdCatalogoVisible
		{						
			// Control.Visible reads as false while this control or any parent is hidden, so this
			// can return false right after being set to true if the form is not on screen yet.
			get
			{							
				return uxIdCatalogo.Visible;							
			}	
			set
			{							
				// Rows are placed at fixed coordinates, so hiding this pair leaves a blank
				// 26-pixel band at y 0; the rows below do not move up to fill it.
				this.uxIdCatalogoLabel.Visible = value;							
				this.uxIdCatalogo.Visible = value;							
			}	
		}
		
		
		/// <summary>
		/// Locks or unlocks only the input; its label keeps its own Enabled state, so a disabled
		/// row still shows its caption normally.
		/// </summary>
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdCatalogoEnabled
		{						
			get
			{							
				// Control.Enabled reads as false when a parent is disabled, even if this box
				// itself was never disabled.
				return uxIdCatalogo.Enabled;							
			}	
			set
			{							
				// A disabled text box cannot be edited, so its binding pushes nothing new and the
				// entity keeps whatever value it already had; values coming from the entity are
				// still displayed.
				this.uxIdCatalogo.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Row index 1 at y 26; the box accepts at most 80 typed characters.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdarticuloVisible
		{						
			get
			{							
				return uxIdarticulo.Visible;							
			}	
			set
			{							
				this.uxIdarticuloLabel.Visible = value;							
				this.uxIdarticulo.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdarticuloEnabled
		{						
			get
			{							
				return uxIdarticulo.Enabled;							
			}	
			set
			{							
				this.uxIdarticulo.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Row index 2 at y 52 (2 × 26), with MaxLength 15.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxNcmVisible
		{						
			get
			{							
				return uxNcm.Visible;							
			}	
			set
			{							
				this.uxNcmLabel.Visible = value;							
				this.uxNcm.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxNcmEnabled
		{						
			get
			{							
				return uxNcm.Enabled;							
			}	
			set
			{							
				this.uxNcm.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// MaxLength 2 limits typing only; a longer value arriving from the entity through the
		/// binding is still displayed in full.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdUnidadVisible
		{						
			get
			{							
				return uxIdUnidad.Visible;							
			}	
			set
			{							
				this.uxIdUnidadLabel.Visible = value;							
				this.uxIdUnidad.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdUnidadEnabled
		{						
			get
			{							
				return uxIdUnidad.Enabled;							
			}	
			set
			{							
				this.uxIdUnidad.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// This box sets neither Width nor MaxLength, so it keeps the default TextBox width and
		/// length; Preciounitario, Valorrelacionestadistica, Kgneto, Fob and ArtKgUnitario are set
		/// up the same way.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCantidadVisible
		{						
			get
			{							
				return uxCantidad.Visible;							
			}	
			set
			{							
				this.uxCantidadLabel.Visible = value;							
				this.uxCantidad.Visible = value;							
			}	
		}
		
		
		/// <summary>
		/// Disabling this box does not stop the binding from refreshing its text when the entity
		/// changes; only user edits are blocked.
		/// </summary>
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCantidadEnabled
		{						
			get
			{							
				return uxCantidad.Enabled;							
			}	
			set
			{							
				this.uxCantidad.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxPreciounitarioVisible
		{						
			get
			{							
				return uxPreciounitario.Visible;							
			}	
			set
			{							
				this.uxPreciounitarioLabel.Visible = value;							
				this.uxPreciounitario.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxPreciounitarioEnabled
		{						
			get
			{							
				return uxPreciounitario.Enabled;							
			}	
			set
			{							
				this.uxPreciounitario.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxEstadisticaVisible
		{						
			get
			{							
				return uxEstadistica.Visible;							
			}	
			set
			{							
				this.uxEstadisticaLabel.Visible = value;							
				this.uxEstadistica.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxEstadisticaEnabled
		{						
			get
			{							
				return uxEstadistica.Enabled;							
			}	
			set
			{							
				this.uxEstadistica.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxValorrelacionestadisticaVisible
		{						
			get
			{							
				return uxValorrelacionestadistica.Visible;							
			}	
			set
			{							
				this.uxValorrelacionestadisticaLabel.Visible = value;							
				this.uxValorrelacionestadistica.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxValorrelacionestadisticaEnabled
		{						
			get
			{							
				return uxValorrelacionestadistica.Enabled;							
			}	
			set
			{							
				this.uxValorrelacionestadistica.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdPaisVisible
		{						
			get
			{							
				return uxIdPais.Visible;							
			}	
			set
			{							
				this.uxIdPaisLabel.Visible = value;							
				this.uxIdPais.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdPaisEnabled
		{						
			get
			{							
				return uxIdPais.Enabled;							
			}	
			set
			{							
				this.uxIdPais.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// One-character box at row index 9, y 234 (9 × 26); hiding it leaves a gap between Id Pais
		/// and Sufijos.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxEstadoMercVisible
		{						
			get
			{							
				return uxEstadoMerc.Visible;							
			}	
			set
			{							
				this.uxEstadoMercLabel.Visible = value;							
				this.uxEstadoMerc.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxEstadoMercEnabled
		{						
			get
			{							
				return uxEstadoMerc.Enabled;							
			}	
			set
			{							
				this.uxEstadoMerc.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxSufijosVisible
		{						
			get
			{							
				return uxSufijos.Visible;							
			}	
			set
			{							
				this.uxSufijosLabel.Visible = value;							
				this.uxSufijos.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxSufijosEnabled
		{						
			get
			{							
				return uxSufijos.Enabled;							
			}	
			set
			{							
				this.uxSufijos.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Single-line box with MaxLength 4000; Multiline is not set, so long text scrolls sideways
		/// inside the 250-pixel width.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxDescripcionVisible
		{						
			get
			{							
				return uxDescripcion.Visible;							
			}	
			set
			{							
				this.uxDescripcionLabel.Visible = value;							
				this.uxDescripcion.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxDescripcionEnabled
		{						
			get
			{							
				return uxDescripcion.Enabled;							
			}	
			set
			{							
				this.uxDescripcion.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxBiendeusoVisible
		{						
			get
			{							
				return uxBiendeuso.Visible;							
			}	
			set
			{							
				this.uxBiendeusoLabel.Visible = value;							
				this.uxBiendeuso.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxBiendeusoEnabled
		{						
			get
			{							
				return uxBiendeuso.Enabled;							
			}	
			set
			{							
				this.uxBiendeuso.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCodprorrateoVisible
		{						
			get
			{							
				return uxCodprorrateo.Visible;							
			}	
			set
			{							
				this.uxCodprorrateoLabel.Visible = value;							
				this.uxCodprorrateo.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCodprorrateoEnabled
		{						
			get
			{							
				return uxCodprorrateo.Enabled;							
			}	
			set
			{							
				this.uxCodprorrateo.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxInsumostempVisible
		{						
			get
			{							
				return uxInsumostemp.Visible;							
			}	
			set
			{							
				this.uxInsumostempLabel.Visible = value;							
				this.uxInsumostemp.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxInsumostempEnabled
		{						
			get
			{							
				return uxInsumostemp.Enabled;							
			}	
			set
			{							
				this.uxInsumostemp.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxInsumosaconsVisible
		{						
			get
			{							
				return uxInsumosacons.Visible;							
			}	
			set
			{							
				this.uxInsumosaconsLabel.Visible = value;							
				this.uxInsumosacons.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxInsumosaconsEnabled
		{						
			get
			{							
				return uxInsumosacons.Enabled;							
			}	
			set
			{							
				this.uxInsumosacons.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Row index 16 at y 416 (16 × 26), just past the point where the 311-pixel-high control
		/// needs scrolling.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancelacionesVisible
		{						
			get
			{							
				return uxCancelaciones.Visible;							
			}	
			set
			{							
				this.uxCancelacionesLabel.Visible = value;							
				this.uxCancelaciones.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancelacionesEnabled
		{						
			get
			{							
				return uxCancelaciones.Enabled;							
			}	
			set
			{							
				this.uxCancelaciones.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancCantidadVisible
		{						
			get
			{							
				return uxCancCantidad.Visible;							
			}	
			set
			{							
				this.uxCancCantidadLabel.Visible = value;							
				this.uxCancCantidad.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancCantidadEnabled
		{						
			get
			{							
				return uxCancCantidad.Enabled;							
			}	
			set
			{							
				this.uxCancCantidad.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Row index 18 at y 468, MaxLength 15, the same limit as the sub-item row after it.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancnroitemVisible
		{						
			get
			{							
				return uxCancnroitem.Visible;							
			}	
			set
			{							
				this.uxCancnroitemLabel.Visible = value;							
				this.uxCancnroitem.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancnroitemEnabled
		{						
			get
			{							
				return uxCancnroitem.Enabled;							
			}	
			set
			{							
				this.uxCancnroitem.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancnrosubitemVisible
		{						
			get
			{							
				return uxCancnrosubitem.Visible;							
			}	
			set
			{							
				this.uxCancnrosubitemLabel.Visible = value;							
				this.uxCancnrosubitem.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCancnrosubitemEnabled
		{						
			get
			{							
				return uxCancnrosubitem.Enabled;							
			}	
			set
			{							
				this.uxCancnrosubitem.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxDerespVisible
		{						
			get
			{							
				return uxDeresp.Visible;							
			}	
			set
			{							
				this.uxDerespLabel.Visible = value;							
				this.uxDeresp.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxDerespEnabled
		{						
			get
			{							
				return uxDeresp.Enabled;							
			}	
			set
			{							
				this.uxDeresp.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxValorderespVisible
		{						
			get
			{							
				return uxValorderesp.Visible;							
			}	
			set
			{							
				this.uxValorderespLabel.Visible = value;							
				this.uxValorderesp.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxValorderespEnabled
		{						
			get
			{							
				return uxValorderesp.Enabled;							
			}	
			set
			{							
				this.uxValorderesp.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxLapiVisible
		{						
			get
			{							
				return uxLapi.Visible;							
			}	
			set
			{							
				this.uxLapiLabel.Visible = value;							
				this.uxLapi.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxLapiEnabled
		{						
			get
			{							
				return uxLapi.Enabled;							
			}	
			set
			{							
				this.uxLapi.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxKgnetoVisible
		{						
			get
			{							
				return uxKgneto.Visible;							
			}	
			set
			{							
				this.uxKgnetoLabel.Visible = value;							
				this.uxKgneto.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxKgnetoEnabled
		{						
			get
			{							
				return uxKgneto.Enabled;							
			}	
			set
			{							
				this.uxKgneto.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Row index 24 at y 624; like the other boxes without a Width, it keeps the default
		/// TextBox size.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxFobVisible
		{						
			get
			{							
				return uxFob.Visible;							
			}	
			set
			{							
				this.uxFobLabel.Visible = value;							
				this.uxFob.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxFobEnabled
		{						
			get
			{							
				return uxFob.Enabled;							
			}	
			set
			{							
				this.uxFob.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxItfillerVisible
		{						
			get
			{							
				return uxItfiller.Visible;							
			}	
			set
			{							
				this.uxItfillerLabel.Visible = value;							
				this.uxItfiller.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxItfillerEnabled
		{						
			get
			{							
				return uxItfiller.Enabled;							
			}	
			set
			{							
				this.uxItfiller.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxOtrosVisible
		{						
			get
			{							
				return uxOtros.Visible;							
			}	
			set
			{							
				this.uxOtrosLabel.Visible = value;							
				this.uxOtros.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxOtrosEnabled
		{						
			get
			{							
				return uxOtros.Enabled;							
			}	
			set
			{							
				this.uxOtros.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// MaxLength 14 at row index 27, y 702 (27 × 26).
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCodigoeanVisible
		{						
			get
			{							
				return uxCodigoean.Visible;							
			}	
			set
			{							
				this.uxCodigoeanLabel.Visible = value;							
				this.uxCodigoean.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxCodigoeanEnabled
		{						
			get
			{							
				return uxCodigoean.Enabled;							
			}	
			set
			{							
				this.uxCodigoean.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxArtKgUnitarioVisible
		{						
			get
			{							
				return uxArtKgUnitario.Visible;							
			}	
			set
			{							
				this.uxArtKgUnitarioLabel.Visible = value;							
				this.uxArtKgUnitario.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxArtKgUnitarioEnabled
		{						
			get
			{							
				return uxArtKgUnitario.Enabled;							
			}	
			set
			{							
				this.uxArtKgUnitario.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxOnccaCategoriaVisible
		{						
			get
			{							
				return uxOnccaCategoria.Visible;							
			}	
			set
			{							
				this.uxOnccaCategoriaLabel.Visible = value;							
				this.uxOnccaCategoria.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxOnccaCategoriaEnabled
		{						
			get
			{							
				return uxOnccaCategoria.Enabled;							
			}	
			set
			{							
				this.uxOnccaCategoria.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxOnccaCortesVisible
		{						
			get
			{							
				return uxOnccaCortes.Visible;							
			}	
			set
			{							
				this.uxOnccaCortesLabel.Visible = value;							
				this.uxOnccaCortes.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxOnccaCortesEnabled
		{						
			get
			{							
				return uxOnccaCortes.Enabled;							
			}	
			set
			{							
				this.uxOnccaCortes.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Row index 31 at y 806, MaxLength 200.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxUsuarioVisible
		{						
			get
			{							
				return uxUsuario.Visible;							
			}	
			set
			{							
				this.uxUsuarioLabel.Visible = value;							
				this.uxUsuario.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxUsuarioEnabled
		{						
			get
			{							
				return uxUsuario.Enabled;							
			}	
			set
			{							
				this.uxUsuario.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Same pattern applied to the DateTimePicker, the only input that is not a TextBox; its
		/// label is hidden together with it.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxFechaVisible
		{						
			get
			{							
				return uxFecha.Visible;							
			}	
			set
			{							
				this.uxFechaLabel.Visible = value;							
				this.uxFecha.Visible = value;							
			}	
		}
		
		
		/// <summary>
		/// A disabled picker blocks both typing and its drop-down calendar, and the bound date
		/// stays unchanged.
		/// </summary>
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxFechaEnabled
		{						
			get
			{							
				return uxFecha.Enabled;							
			}	
			set
			{							
				this.uxFecha.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxEstadoVisible
		{						
			get
			{							
				return uxEstado.Visible;							
			}	
			set
			{							
				this.uxEstadoLabel.Visible = value;							
				this.uxEstado.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxEstadoEnabled
		{						
			get
			{							
				return uxEstado.Enabled;							
			}	
			set
			{							
				this.uxEstado.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Row index 34 at y 884, with a four-character limit.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdpaisprocVisible
		{						
			get
			{							
				return uxIdpaisproc.Visible;							
			}	
			set
			{							
				this.uxIdpaisprocLabel.Visible = value;							
				this.uxIdpaisproc.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxIdpaisprocEnabled
		{						
			get
			{							
				return uxIdpaisproc.Enabled;							
			}	
			set
			{							
				this.uxIdpaisproc.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxNaladisaVisible
		{						
			get
			{							
				return uxNaladisa.Visible;							
			}	
			set
			{							
				this.uxNaladisaLabel.Visible = value;							
				this.uxNaladisa.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxNaladisaEnabled
		{						
			get
			{							
				return uxNaladisa.Enabled;							
			}	
			set
			{							
				this.uxNaladisa.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxDescripcionMariaVisible
		{						
			get
			{							
				return uxDescripcionMaria.Visible;							
			}	
			set
			{							
				this.uxDescripcionMariaLabel.Visible = value;							
				this.uxDescripcionMaria.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxDescripcionMariaEnabled
		{						
			get
			{							
				return uxDescripcionMaria.Enabled;							
			}	
			set
			{							
				this.uxDescripcionMaria.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// First of nine alike observation rows, each with MaxLength 4000, placed at y 962 through
		/// 1170 in steps of 26.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion1Visible
		{						
			get
			{							
				return uxObservacion1.Visible;							
			}	
			set
			{							
				this.uxObservacion1Label.Visible = value;							
				this.uxObservacion1.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion1Enabled
		{						
			get
			{							
				return uxObservacion1.Enabled;							
			}	
			set
			{							
				this.uxObservacion1.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion2Visible
		{						
			get
			{							
				return uxObservacion2.Visible;							
			}	
			set
			{							
				this.uxObservacion2Label.Visible = value;							
				this.uxObservacion2.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion2Enabled
		{						
			get
			{							
				return uxObservacion2.Enabled;							
			}	
			set
			{							
				this.uxObservacion2.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion3Visible
		{						
			get
			{							
				return uxObservacion3.Visible;							
			}	
			set
			{							
				this.uxObservacion3Label.Visible = value;							
				this.uxObservacion3.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion3Enabled
		{						
			get
			{							
				return uxObservacion3.Enabled;							
			}	
			set
			{							
				this.uxObservacion3.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion4Visible
		{						
			get
			{							
				return uxObservacion4.Visible;							
			}	
			set
			{							
				this.uxObservacion4Label.Visible = value;							
				this.uxObservacion4.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion4Enabled
		{						
			get
			{							
				return uxObservacion4.Enabled;							
			}	
			set
			{							
				this.uxObservacion4.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion5Visible
		{						
			get
			{							
				return uxObservacion5.Visible;							
			}	
			set
			{							
				this.uxObservacion5Label.Visible = value;							
				this.uxObservacion5.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion5Enabled
		{						
			get
			{							
				return uxObservacion5.Enabled;							
			}	
			set
			{							
				this.uxObservacion5.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion6Visible
		{						
			get
			{							
				return uxObservacion6.Visible;							
			}	
			set
			{							
				this.uxObservacion6Label.Visible = value;							
				this.uxObservacion6.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion6Enabled
		{						
			get
			{							
				return uxObservacion6.Enabled;							
			}	
			set
			{							
				this.uxObservacion6.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion7Visible
		{						
			get
			{							
				return uxObservacion7.Visible;							
			}	
			set
			{							
				this.uxObservacion7Label.Visible = value;							
				this.uxObservacion7.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion7Enabled
		{						
			get
			{							
				return uxObservacion7.Enabled;							
			}	
			set
			{							
				this.uxObservacion7.Enabled = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion8Visible
		{						
			get
			{							
				return uxObservacion8.Visible;							
			}	
			set
			{							
				this.uxObservacion8Label.Visible = value;							
				this.uxObservacion8.Visible = value;							
			}	
		}
		
		
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion8Enabled
		{						
			get
			{							
				return uxObservacion8.Enabled;							
			}	
			set
			{							
				this.uxObservacion8.Enabled = value;							
			}	
		}
		
		
		/// <summary>
		/// Last row, index 45 at y 1170, the bottom edge of the scrollable area.
		/// </summary>
		[System.ComponentModel.Description("Set Visible property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion9Visible
		{						
			get
			{							
				return uxObservacion9.Visible;							
			}	
			set
			{							
				this.uxObservacion9Label.Visible = value;							
				this.uxObservacion9.Visible = value;							
			}	
		}
		
		
		/// <summary>
		/// Last Enabled accessor; like every other one it touches only the input, never the label.
		/// </summary>
		[System.ComponentModel.Description("Set Enabled property for related controls.")]
		[System.ComponentModel.Category(".netTiers")]
		public bool uxObservacion9Enabled
		{						
			get
			{							
				return uxObservacion9.Enabled;							
			}	
			set
			{							
				this.uxObservacion9.Enabled = value;							
			}	
		}
		#endregion

		/// <summary>
		/// Shows per-control error icons. It is created in the components container and takes the
		/// binding source as its DataSource, so it can show errors reported by the bound item when
		/// that item implements IDataErrorInfo.
		/// </summary>
		protected System.Windows.Forms.ErrorProvider uxErrorProvider;
		/// <summary>
		/// Single binding source shared by every binding made in BindControls and by the error
		/// provider; replacing its DataSource retargets all of them at once.
		/// </summary>
		protected System.Windows.Forms.BindingSource uxBindingSource;
		/// <summary>
		/// Each entity field has a protected input followed by its Label, in the same top-to-bottom
		/// order as the rows built in InitializeComponent, so subclasses can reach any control
		/// directly.
		/// </summary>
		protected System.Windows.Forms.TextBox uxIdCatalogo;
		protected System.Windows.Forms.Label uxIdCatalogoLabel;
		protected System.Windows.Forms.TextBox uxIdarticulo;
		protected System.Windows.Forms.Label uxIdarticuloLabel;
		protected System.Windows.Forms.TextBox uxNcm;
		protected System.Windows.Forms.Label uxNcmLabel;
		protected System.Windows.Forms.TextBox uxIdUnidad;
		protected System.Windows.Forms.Label uxIdUnidadLabel;
		/// <summary>
		/// No Width or MaxLength is set for this box, so it keeps TextBox defaults, as do five
		/// other boxes.
		/// </summary>
		protected System.Windows.Forms.TextBox uxCantidad;
		protected System.Windows.Forms.Label uxCantidadLabel;
		protected System.Windows.Forms.TextBox uxPreciounitario;
		protected System.Windows.Forms.Label uxPreciounitarioLabel;
		protected System.Windows.Forms.TextBox uxEstadistica;
		protected System.Windows.Forms.Label uxEstadisticaLabel;
		protected System.Windows.Forms.TextBox uxValorrelacionestadistica;
		protected System.Windows.Forms.Label uxValorrelacionestadisticaLabel;
		protected System.Windows.Forms.TextBox uxIdPais;
		protected System.Windows.Forms.Label uxIdPaisLabel;
		protected System.Windows.Forms.TextBox uxEstadoMerc;
		protected System.Windows.Forms.Label uxEstadoMercLabel;
		protected System.Windows.Forms.TextBox uxSufijos;
		protected System.Windows.Forms.Label uxSufijosLabel;
		protected System.Windows.Forms.TextBox uxDescripcion;
		protected System.Windows.Forms.Label uxDescripcionLabel;
		protected System.Windows.Forms.TextBox uxBiendeuso;
		protected System.Windows.Forms.Label uxBiendeusoLabel;
		protected System.Windows.Forms.TextBox uxCodprorrateo;
		protected System.Windows.Forms.Label uxCodprorrateoLabel;
		protected System.Windows.Forms.TextBox uxInsumostemp;
		protected System.Windows.Forms.Label uxInsumostempLabel;
		protected System.Windows.Forms.TextBox uxInsumosacons;
		protected System.Windows.Forms.Label uxInsumosaconsLabel;
		protected System.Windows.Forms.TextBox uxCancelaciones;
		protected System.Windows.Forms.Label uxCancelacionesLabel;
		protected System.Windows.Forms.TextBox uxCancCantidad;
		protected System.Windows.Forms.Label uxCancCantidadLabel;
		protected System.Windows.Forms.TextBox uxCancnroitem;
		protected System.Windows.Forms.Label uxCancnroitemLabel;
		protected System.Windows.Forms.TextBox uxCancnrosubitem;
		protected System.Windows.Forms.Label uxCancnrosubitemLabel;
		protected System.Windows.Forms.TextBox uxDeresp;
		protected System.Windows.Forms.Label uxDerespLabel;
		protected System.Windows.Forms.TextBox uxValorderesp;
		protected System.Windows.Forms.Label uxValorderespLabel;
		protected System.Windows.Forms.TextBox uxLapi;
		protected System.Windows.Forms.Label uxLapiLabel;
		protected System.Windows.Forms.TextBox uxKgneto;
		protected System.Windows.Forms.Label uxKgnetoLabel;
		protected System.Windows.Forms.TextBox uxFob;
		protected System.Windows.Forms.Label uxFobLabel;
		protected System.Windows.Forms.TextBox uxItfiller;
		protected System.Windows.Forms.Label uxItfillerLabel;
		protected System.Windows.Forms.TextBox uxOtros;
		protected System.Windows.Forms.Label uxOtrosLabel;
		protected System.Windows.Forms.TextBox uxCodigoean;
		protected System.Windows.Forms.Label uxCodigoeanLabel;
		protected System.Windows.Forms.TextBox uxArtKgUnitario;
		protected System.Windows.Forms.Label uxArtKgUnitarioLabel;
		protected System.Windows.Forms.TextBox uxOnccaCategoria;
		protected System.Windows.Forms.Label uxOnccaCategoriaLabel;
		protected System.Windows.Forms.TextBox uxOnccaCortes;
		protected System.Windows.Forms.Label uxOnccaCortesLabel;
		protected System.Windows.Forms.TextBox uxUsuario;
		protected System.Windows.Forms.Label uxUsuarioLabel;
		/// <summary>
		/// The only non-TextBox input, a DateTimePicker bound through Value rather than Text.
		/// </summary>
		protected System.Windows.Forms.DateTimePicker uxFecha;
		protected System.Windows.Forms.Label uxFechaLabel;
		protected System.Windows.Forms.TextBox uxEstado;
		protected System.Windows.Forms.Label uxEstadoLabel;
		protected System.Windows.Forms.TextBox uxIdpaisproc;
		protected System.Windows.Forms.Label uxIdpaisprocLabel;
		protected System.Windows.Forms.TextBox uxNaladisa;
		protected System.Windows.Forms.Label uxNaladisaLabel;
		protected System.Windows.Forms.TextBox uxDescripcionMaria;
		protected System.Windows.Forms.Label uxDescripcionMariaLabel;
		protected System.Windows.Forms.TextBox uxObservacion1;
		protected System.Windows.Forms.Label uxObservacion1Label;
		protected System.Windows.Forms.TextBox uxObservacion2;
		protected System.Windows.Forms.Label uxObservacion2Label;
		protected System.Windows.Forms.TextBox uxObservacion3;
		protected System.Windows.Forms.Label uxObservacion3Label;
		protected System.Windows.Forms.TextBox uxObservacion4;
		protected System.Windows.Forms.Label uxObservacion4Label;
		protected System.Windows.Forms.TextBox uxObservacion5;
		protected System.Windows.Forms.Label uxObservacion5Label;
		protected System.Windows.Forms.TextBox uxObservacion6;
		protected System.Windows.Forms.Label uxObservacion6Label;
		protected System.Windows.Forms.TextBox uxObservacion7;
		protected System.Windows.Forms.Label uxObservacion7Label;
		protected System.Windows.Forms.TextBox uxObservacion8;
		protected System.Windows.Forms.Label uxObservacion8Label;
		protected System.Windows.Forms.TextBox uxObservacion9;
		protected System.Windows.Forms.Label uxObservacion9Label;
		/// <summary>
		/// Entity last assigned through the Catarticulos property; it is null until the first
		/// assignment, and the change handler skips validation while it is null.
		/// </summary>
		private Catarticulos _Catarticulos;
		/// <summary>
		/// Owns the error provider and binding source and is released by Dispose; child controls
		/// are disposed by the base class through the Controls collection.
		/// </summary>
		private System.ComponentModel.IContainer components;	
		/// <summary>
		/// Entity being edited. Reading returns the last assigned value, including null.
		/// </summary>
		public Privenex.ZaltanoAvisos.Entities.Catarticulos Catarticulos
		{
			get { return _Catarticulos; }
			set
			{
				// The field is stored before the null check. Assigning null therefore clears what
				// the getter and the change handler see, while the binding source and bindings
				// keep pointing at the previous entity.
				_Catarticulos = value;
				
				if (value != null)
				{
					// BindingSource wraps a single non-list object in a one-item list, so the
					// entity becomes Current and every binding reads from it.
					this.uxBindingSource.DataSource = value;
					
					// Bindings are rebuilt after the data source is set, so they resolve their
					// member names against the new entity. Every non-null assignment repeats this,
					// even when the same instance is assigned again.
					this.BindControls();
				}
			}
		}
		
		/// <summary>
		/// Binds each of the 46 inputs to the entity property named by its data member through
		/// uxBindingSource. Every binding has formatting enabled, so values are converted between
		/// the property type and the display value. Each also uses OnPropertyChanged, so the entity
		/// is updated as the control's property changes, which for a TextBox means on each
		/// keystroke rather than on leaving the box. Data member strings must match the entity's
		/// property names exactly, or that binding fails when it is resolved.
		/// </summary>
		private void BindControls()
		{
			// Clearing first is needed because adding a second binding for the same control
			// property throws ArgumentException, which would happen the second time an entity is
			// assigned.
			this.uxIdCatalogo.DataBindings.Clear();
									
			// Arguments in order are the control property, the data source, the entity member,
			// formatting enabled and the update mode; every row below repeats this pattern.
			this.uxIdCatalogo.DataBindings.Add("Text", this.uxBindingSource, "IdCatalogo", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxIdarticulo.DataBindings.Clear();
									
			this.uxIdarticulo.DataBindings.Add("Text", this.uxBindingSource, "Idarticulo", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxNcm.DataBindings.Clear();
									
			this.uxNcm.DataBindings.Add("Text", this.uxBindingSource, "Ncm", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxIdUnidad.DataBindings.Clear();
									
			this.uxIdUnidad.DataBindings.Add("Text", this.uxBindingSource, "IdUnidad", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxCantidad.DataBindings.Clear();
									
			// With formatting enabled, text that cannot be converted to the property's type is not
			// written back, and the entity keeps its previous value.
			this.uxCantidad.DataBindings.Add("Text", this.uxBindingSource, "Cantidad", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxPreciounitario.DataBindings.Clear();
									
			this.uxPreciounitario.DataBindings.Add("Text", this.uxBindingSource, "Preciounitario", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxEstadistica.DataBindings.Clear();
									
			this.uxEstadistica.DataBindings.Add("Text", this.uxBindingSource, "Estadistica", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxValorrelacionestadistica.DataBindings.Clear();
									
			this.uxValorrelacionestadistica.DataBindings.Add("Text", this.uxBindingSource, "Valorrelacionestadistica", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxIdPais.DataBindings.Clear();
									
			this.uxIdPais.DataBindings.Add("Text", this.uxBindingSource, "IdPais", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxEstadoMerc.DataBindings.Clear();
									
			this.uxEstadoMerc.DataBindings.Add("Text", this.uxBindingSource, "EstadoMerc", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxSufijos.DataBindings.Clear();
									
			this.uxSufijos.DataBindings.Add("Text", this.uxBindingSource, "Sufijos", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxDescripcion.DataBindings.Clear();
									
			this.uxDescripcion.DataBindings.Add("Text", this.uxBindingSource, "Descripcion", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxBiendeuso.DataBindings.Clear();
									
			this.uxBiendeuso.DataBindings.Add("Text", this.uxBindingSource, "Biendeuso", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxCodprorrateo.DataBindings.Clear();
									
			this.uxCodprorrateo.DataBindings.Add("Text", this.uxBindingSource, "Codprorrateo", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxInsumostemp.DataBindings.Clear();
									
			this.uxInsumostemp.DataBindings.Add("Text", this.uxBindingSource, "Insumostemp", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxInsumosacons.DataBindings.Clear();
									
			this.uxInsumosacons.DataBindings.Add("Text", this.uxBindingSource, "Insumosacons", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxCancelaciones.DataBindings.Clear();
									
			this.uxCancelaciones.DataBindings.Add("Text", this.uxBindingSource, "Cancelaciones", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxCancCantidad.DataBindings.Clear();
									
			this.uxCancCantidad.DataBindings.Add("Text", this.uxBindingSource, "CancCantidad", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxCancnroitem.DataBindings.Clear();
									
			this.uxCancnroitem.DataBindings.Add("Text", this.uxBindingSource, "Cancnroitem", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxCancnrosubitem.DataBindings.Clear();
									
			this.uxCancnrosubitem.DataBindings.Add("Text", this.uxBindingSource, "Cancnrosubitem", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxDeresp.DataBindings.Clear();
									
			this.uxDeresp.DataBindings.Add("Text", this.uxBindingSource, "Deresp", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxValorderesp.DataBindings.Clear();
									
			this.uxValorderesp.DataBindings.Add("Text", this.uxBindingSource, "Valorderesp", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxLapi.DataBindings.Clear();
									
			this.uxLapi.DataBindings.Add("Text", this.uxBindingSource, "Lapi", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxKgneto.DataBindings.Clear();
									
			// Converted the same way as Cantidad, so an entry the property type cannot parse
			// leaves the entity unchanged.
			this.uxKgneto.DataBindings.Add("Text", this.uxBindingSource, "Kgneto", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxFob.DataBindings.Clear();
									
			this.uxFob.DataBindings.Add("Text", this.uxBindingSource, "Fob", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxItfiller.DataBindings.Clear();
									
			this.uxItfiller.DataBindings.Add("Text", this.uxBindingSource, "Itfiller", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxOtros.DataBindings.Clear();
									
			this.uxOtros.DataBindings.Add("Text", this.uxBindingSource, "Otros", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxCodigoean.DataBindings.Clear();
									
			this.uxCodigoean.DataBindings.Add("Text", this.uxBindingSource, "Codigoean", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxArtKgUnitario.DataBindings.Clear();
									
			this.uxArtKgUnitario.DataBindings.Add("Text", this.uxBindingSource, "ArtKgUnitario", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxOnccaCategoria.DataBindings.Clear();
									
			this.uxOnccaCategoria.DataBindings.Add("Text", this.uxBindingSource, "OnccaCategoria", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxOnccaCortes.DataBindings.Clear();
									
			this.uxOnccaCortes.DataBindings.Add("Text", this.uxBindingSource, "OnccaCortes", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxUsuario.DataBindings.Clear();
									
			this.uxUsuario.DataBindings.Add("Text", this.uxBindingSource, "Usuario", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxFecha.DataBindings.Clear();
									
			// Bound through Value, not Text, so the picker exchanges a DateTime with the entity
			// instead of a string.
			this.uxFecha.DataBindings.Add("Value", this.uxBindingSource, "Fecha", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxEstado.DataBindings.Clear();
									
			this.uxEstado.DataBindings.Add("Text", this.uxBindingSource, "Estado", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxIdpaisproc.DataBindings.Clear();
									
			this.uxIdpaisproc.DataBindings.Add("Text", this.uxBindingSource, "Idpaisproc", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxNaladisa.DataBindings.Clear();
									
			this.uxNaladisa.DataBindings.Add("Text", this.uxBindingSource, "Naladisa", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxDescripcionMaria.DataBindings.Clear();
									
			this.uxDescripcionMaria.DataBindings.Add("Text", this.uxBindingSource, "DescripcionMaria", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion1.DataBindings.Clear();
									
			this.uxObservacion1.DataBindings.Add("Text", this.uxBindingSource, "Observacion1", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion2.DataBindings.Clear();
									
			this.uxObservacion2.DataBindings.Add("Text", this.uxBindingSource, "Observacion2", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion3.DataBindings.Clear();
									
			this.uxObservacion3.DataBindings.Add("Text", this.uxBindingSource, "Observacion3", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion4.DataBindings.Clear();
									
			this.uxObservacion4.DataBindings.Add("Text", this.uxBindingSource, "Observacion4", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion5.DataBindings.Clear();
									
			this.uxObservacion5.DataBindings.Add("Text", this.uxBindingSource, "Observacion5", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion6.DataBindings.Clear();
									
			this.uxObservacion6.DataBindings.Add("Text", this.uxBindingSource, "Observacion6", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion7.DataBindings.Clear();
									
			this.uxObservacion7.DataBindings.Add("Text", this.uxBindingSource, "Observacion7", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion8.DataBindings.Clear();
									
			this.uxObservacion8.DataBindings.Add("Text", this.uxBindingSource, "Observacion8", true, DataSourceUpdateMode.OnPropertyChanged);

			this.uxObservacion9.DataBindings.Clear();
									
			// Last binding; each observation box maps to the property with the same number.
			this.uxObservacion9.DataBindings.Add("Text", this.uxBindingSource, "Observacion9", true, DataSourceUpdateMode.OnPropertyChanged);

		}

		/// <summary>
		/// Builds the controls, then wires validation and the error-provider helper.
		/// InitializeComponent must run first, because both following lines use objects it creates
		/// and those fields are null before it runs.
		/// </summary>
		public CatarticulosEditControlBase()
		{
            this.InitializeComponent();		
			// Fires when the binding source's current item changes and, for items that raise
			// property-change notifications, when one of its properties changes, so with
			// OnPropertyChanged bindings validation can run while the user types.
			this.uxBindingSource.CurrentItemChanged += new EventHandler(uxBindingSource_currentItemChanged);
			// Hands the error provider, already linked to the binding source by
			// InitializeComponent, to ErrorProviderDataSource.Attach.
			ErrorProviderDataSource.Attach(this.uxErrorProvider);
		}
		
		/// <summary>
		/// Runs the entity's Validate method each time the binding source reports a current-item
		/// change.
		/// </summary>
		private void uxBindingSource_currentItemChanged(object sender, EventArgs e)
		{
			// Skips validation before any entity has been assigned, and after null has been
			// assigned even though the binding source may still hold an earlier item.
			if (_Catarticulos != null)
			{
				_Catarticulos.Validate();
			}
		}

		/// <summary>
		/// Standard dispose pattern: on explicit disposal it releases the components container,
		/// which owns the error provider and binding source, then lets the base UserControl dispose
		/// its child controls and handle.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// When disposing is false, managed objects are left alone; components is null only if
			// InitializeComponent did not get as far as creating it.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			// Called in both cases so the base class can release its own resources.
			base.Dispose(disposing);
		}

	}
}
