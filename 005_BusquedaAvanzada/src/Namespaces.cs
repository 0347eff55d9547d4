// Namespaces the files import from libraries of the original product that no file here uses a type of.
namespace Privenex.Persistence.DataAccess { }
namespace Privenex.Persistence.DataAccess.Interface { }
namespace Privenex.Persistence.Exception { }
namespace Privenex.Persistence.Factory { }
namespace Privenex.Persistence.Mapping { }
namespace Privenex.Persistence.Query.Builder { }
namespace Privenex.Persistence.TableGateway { }
namespace Privenex.Util.Sql { }
namespace DevExpress.XtraGrid.Helpers { }
namespace DevExpress.XtraGrid.Views.BandedGrid { }
namespace DevExpress.XtraTreeList.Nodes { }
