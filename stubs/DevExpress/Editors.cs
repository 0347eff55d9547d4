// Stand-in for DevExpress.Utils, DevExpress.XtraEditors and DevExpress.XtraTreeList (DevExpress WinForms), which can't
// be had here: the members the programs call, on WinForms controls.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum DefaultBoolean { True, False, Default }

    /// <summary>Colours a view applies to a row or cell.</summary>
    public class AppearanceObject
    {
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
    }

    /// <summary>The serialized images of an ImageCollection (as a designer's .resx holds them).</summary>
    public class ImageCollectionStreamer
    {
        public List<Image> Images { get; } = new List<Image>();
    }

    /// <summary>The images of an ImageCollection, each with the key name the designer gives it.</summary>
    public class Images : List<Image>
    {
        public Dictionary<int, string> KeyNames { get; } = new Dictionary<int, string>();
        public void SetKeyName(int index, string name) { KeyNames[index] = name; }
    }

    public class ImageCollection : Component, ISupportInitialize
    {
        public ImageCollection() { }
        public ImageCollection(IContainer container) { container?.Add(this); }

        public Images Images { get; } = new Images();

        /// <summary>Loads the images of a streamer; null (no images stored) leaves the collection empty.</summary>
        public ImageCollectionStreamer ImageStream
        {
            get { var s = new ImageCollectionStreamer(); s.Images.AddRange(Images); return s; }
            set { Images.Clear(); if (value != null) Images.AddRange(value.Images); }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraEditors
{
    public class SimpleButton : Button { }

    /// <summary>A text box; its Properties (the repository item registered for its EditorTypeName) are in TextEditRegistro.cs.</summary>
    public partial class TextEdit : TextBox
    {
    }
}

namespace DevExpress.XtraEditors.Repository
{
    public partial class RepositoryItemTextEdit : ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraTreeList
{
    public class TreeList : TreeView, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}
