// Namespaces of DevExpress that NCMTextEdit.cs imports and uses no type of (the stand-in has none of their types).
namespace DevExpress.Accessibility { }
namespace DevExpress.XtraEditors.Controls { }
