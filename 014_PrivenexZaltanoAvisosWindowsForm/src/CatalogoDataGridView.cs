using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{	
	/// <summary>
	/// Represents a user interface to display properties of the <see cref='Catalogo"/> class.
	/// </summary>
	[DesignerCategory("designer")]
	[ToolboxBitmap(typeof(DataGridView))]
	public class CatalogoDataGridView : CatalogoDataGridViewBase
	{
		#region Constructor
		/// <summary>
		/// Creates an instance of the <see cref="CatalogoDataGridView"/> class.
		/// </summary>
		public CatalogoDataGridView()
		{
		}
		#endregion Constructor
	}
}
