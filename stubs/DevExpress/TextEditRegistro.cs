// Stand-in for the editor registration of DevExpress.XtraEditors (DevExpress WinForms), which can't be had here: an
// editor's Properties are the repository item registered for its EditorTypeName, whose IsNeededKey decides which keys
// the editor takes as input.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
    public partial class TextEdit
    {
        private RepositoryItemTextEdit properties;

        public virtual string EditorTypeName { get { return "TextEdit"; } }

        public RepositoryItemTextEdit Properties
        {
            get { return properties ?? (properties = EditorRegistrationInfo.Default.CreateRepositoryItem(EditorTypeName)); }
        }

        protected override bool IsInputKey(Keys keyData)
        {
            return Properties.IsNeededKey(keyData) || base.IsInputKey(keyData);
        }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    public partial class RepositoryItemTextEdit
    {
        public virtual string EditorTypeName { get { return "TextEdit"; } }

        public virtual object Clone()
        {
            RepositoryItemTextEdit item = (RepositoryItemTextEdit)Activator.CreateInstance(GetType());
            item.Assign(this);
            return item;
        }

        /// <summary>Copies the settings of another item (this stand-in's items carry none).</summary>
        public virtual void Assign(RepositoryItemTextEdit item) { }

        public virtual bool IsNeededKey(Keys keyData) { return false; }
    }
}

namespace DevExpress.XtraEditors.Registrator
{
    /// <summary>Names the static method that registers a custom repository item.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class UserRepositoryItemAttribute : Attribute
    {
        public UserRepositoryItemAttribute(string registerMethodName) { }
    }

    public class EditorClassInfo
    {
        public EditorClassInfo(string name, Type editorType, Type propertiesType, Type viewInfoType, object painter, bool designTimeVisible)
        {
            Name = name;
            PropertiesType = propertiesType;
        }

        public string Name { get; }
        public Type PropertiesType { get; }
    }

    public class EditorRegistrationInfo
    {
        public static EditorRegistrationInfo Default { get; } = new EditorRegistrationInfo();

        public List<EditorClassInfo> Editors { get; } = new List<EditorClassInfo>();

        /// <summary>A new repository item of the type registered under the editor name; a plain one when none is.</summary>
        public RepositoryItemTextEdit CreateRepositoryItem(string editorName)
        {
            EditorClassInfo info = Editors.LastOrDefault(e => e.Name == editorName);
            return info == null ? new RepositoryItemTextEdit() : (RepositoryItemTextEdit)Activator.CreateInstance(info.PropertiesType);
        }
    }
}

namespace DevExpress.XtraEditors.ViewInfo
{
    public class TextEditViewInfo { }
}

namespace DevExpress.XtraEditors.Drawing
{
    public class TextEditPainter { }
}
