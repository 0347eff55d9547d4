// Namespaces the DA files import from libraries of the original product that no file here uses a type of.
namespace DamNet { }
namespace DamNet.Componentes { }
namespace Privenex.Util.Exceptions { }
namespace Privenex.Persistence.Exception { }
namespace Privenex.Persistence.SQLServer { }
