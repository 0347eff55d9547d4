using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	///<summary>
	/// Represents a user control the display AvisosTextos entities.
	/// </summary>
	[DesignerCategoryAttribute("designer")]
	[ToolboxBitmapAttribute(typeof(DataGridView))]
	public class AvisosTextosDataGridView : AvisosTextosDataGridViewBase
	{
		///<summary>
		/// Initializes a new instance of the AvisosTextosDataGridView class.
		///</summary>
		public AvisosTextosDataGridView()
		{
		}
	}
}
