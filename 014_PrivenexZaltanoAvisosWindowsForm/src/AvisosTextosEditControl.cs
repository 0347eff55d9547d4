using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	/// <summary>
	/// Represents a user interface to enable the editing of properties of the <see cref='AvisosTextos"/> class.
	/// </summary>
	[System.ComponentModel.DesignerCategoryAttribute("designer")]
	[ToolboxBitmap(typeof(TableLayoutPanel))]
	public class AvisosTextosEditControl : AvisosTextosEditControlBase
	{
		#region Constructor
		/// <summary>
		/// Creates an instance of the <see cref="AvisosTextosEditControl"/> class.
		/// </summary>
		public AvisosTextosEditControl()
		{
		}
		#endregion Constructor
	}
}
