namespace Privenex.ZaltanoAvisos.Data.Bases
{
	/// <summary>The Avisos provider the data layers derive from; its behaviour is in AvisosProviderBaseCore.</summary>
	public abstract class AvisosProviderBase : AvisosProviderBaseCore
	{
	}
}
