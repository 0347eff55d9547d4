using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	/// <summary>
	/// Represents a user interface to enable the editing of properties of the <see cref='Catalogo"/> class.
	/// </summary>
	[System.ComponentModel.DesignerCategoryAttribute("designer")]
	[ToolboxBitmap(typeof(TableLayoutPanel))]
	public class CatalogoEditControl : CatalogoEditControlBase
	{
		#region Constructor
		/// <summary>
		/// Creates an instance of the <see cref="CatalogoEditControl"/> class.
		/// </summary>
		public CatalogoEditControl()
		{
		}
		#endregion Constructor
	}
}
