namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	#region Using Directives
	using System.Linq;
	using System.Drawing;
	using System.Windows.Forms;
	using System.ComponentModel;

	using Privenex.ZaltanoAvisos.Entities;
	using Privenex.ZaltanoAvisos.Data;
	#endregion

	/// <summary>
	/// Represents a Avisos object.
	/// Provides a User Interface for the database table Avisos.
	/// <para>
	/// U would place this control on a from to add, update or view a Avisos object.
	/// </para> 
	/// <para>
	/// Avisos - Avisos compradique e vendedores
	/// </para>
	/// </summary>
	[ToolboxBitmap(typeof(TableLayoutPanel))]
	[DesignerCategory("designer")]
	public class AvisosEditControl : AvisosEditControlBase
	{	
	}
}
