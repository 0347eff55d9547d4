/*
 * Defines a DevExpress text editor with its own type name and a matching repository item. The
 * repository item's static constructor registers that name in the default editor registry, pairing
 * it with the standard text-edit view info and painter so the editor can be created by name.
 */
using System.Windows.Forms;
using DevExpress.Accessibility;
using DevExpress.Utils;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Registrator;
using Privenex.CargaMasiva.Net.DAL;
using Privenex.CargaMasiva.Net.DAL.Entities;
using Privenex.Catalogos.Net;

namespace Privenex.Documentos
{
	public class NCMTextEdit : DevExpress.XtraEditors.TextEdit
	{
        internal static string MyEditorTypeName { get { return "NCMTextEdit"; } }
        public override string EditorTypeName { get { return MyEditorTypeName; } }				
	}

	[UserRepositoryItem("RegisterCustomEdit")]
	public class RepositoryItemNCMTextEdit : RepositoryItemTextEdit
	{		
		static RepositoryItemNCMTextEdit()
		{
			EditorClassInfo info = new EditorClassInfo(NCMTextEdit.MyEditorTypeName, typeof(NCMTextEdit),
				typeof(RepositoryItemNCMTextEdit), typeof(DevExpress.XtraEditors.ViewInfo.TextEditViewInfo), new DevExpress.XtraEditors.Drawing.TextEditPainter(), true);
			EditorRegistrationInfo.Default.Editors.Add(info);
		}

		public override string EditorTypeName { get { return NCMTextEdit.MyEditorTypeName; } }

		public override object Clone()
		{
			RepositoryItemNCMTextEdit item = new RepositoryItemNCMTextEdit();
			item.Assign(this);
			return item;
		}

        /// <summary>
        /// Claims F1–F12 for the editor. A key combined with a modifier, such as Shift+F1, has a
        /// value above F12 and so falls through to the base check.
        /// </summary>
        public override bool IsNeededKey(Keys keyData)
        {
            if (keyData >= Keys.F1 && keyData <= Keys.F12) { return true; }
            return base.IsNeededKey(keyData);
        }
	}
}
