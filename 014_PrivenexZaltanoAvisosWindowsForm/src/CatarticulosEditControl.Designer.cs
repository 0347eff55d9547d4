namespace Privenex.ZaltanoAvisos.Windows.Forms
{
	[System.ComponentModel.DesignerCategory("designer")]
	[System.Drawing.ToolboxBitmap(typeof(System.Windows.Forms.TableLayoutPanel))]
	public class CatarticulosEditControl : CatarticulosEditControlBase
	{
		///<summary>
		/// Initializes a new instance of the CatarticulosEditControl class.
		///</summary>
		public CatarticulosEditControl()
		{
		}
	}
}
