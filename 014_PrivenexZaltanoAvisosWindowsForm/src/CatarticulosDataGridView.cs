namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	#region Using Directives
	using System.Drawing;
	using System.Windows.Forms;
	using System.ComponentModel;

	using Privenex.ZaltanoAvisos.Entities;
	using Privenex.ZaltanoAvisos.Data;
	#endregion

	/// <summary>
	/// Represents a CatarticulosDataGridView object.
	/// </summary>
	[DesignerCategory("designer")]
	[ToolboxBitmap(typeof(DataGridView))]
	public class CatarticulosDataGridView : CatarticulosDataGridViewBase
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="CatarticulosDataGridView"/> class.
		/// </summary>
		public CatarticulosDataGridView() : base()
		{
		}
	}
}
