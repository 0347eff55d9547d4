namespace Privenex.ZaltanoAvisos.Data.Bases
{
	/// <summary>The Catarticulos provider the data layers derive from; its behaviour is in CatarticulosProviderBaseCore.</summary>
	public abstract class CatarticulosProviderBase : CatarticulosProviderBaseCore
	{
	}
}
