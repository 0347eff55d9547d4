using System.Drawing;
using System.ComponentModel;

using Privenex.ZaltanoAvisos.Entities;
using Privenex.ZaltanoAvisos.Data;

namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	#region AvisosDataGridView class

	/// <summary>
	/// Represents an Avisos DataGridView.
	/// </summary>
	/// <remarks>
	/// The base control is 'AvisosDataGridViewBase' 
	/// so you can customize the user control in this file.
	/// </remarks>
	[ToolboxBitmap(typeof(System.Windows.Forms.DataGridView))]
	[DesignerCategory(@"designer")]
	public class AvisosDataGridView : AvisosDataGridViewBase
	{

	}
		
	#endregion
}
