using System;
using System.Configuration.Provider;
using Privenex.ZaltanoAvisos.Data.Bases;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>
	/// The providers the program loaded, and the current one whose table providers it uses.
	/// </summary>
	public static class DataRepository
	{
		private static readonly ProviderCollection providers = new ProviderCollection();
		private static NetTiersProvider provider;

		public static ProviderCollection Providers
		{
			get { return providers; }
		}

		/// <summary>The current provider; set by setProvider or the first LoadProvider.</summary>
		public static NetTiersProvider Provider
		{
			get
			{
				if (provider == null)
					throw new ProviderException("No data provider is loaded: call DataRepository.LoadProvider first.");
				return provider;
			}
		}

		/// <summary>Adds the provider under its name (replacing one of that name); with setAsDefault it becomes current.</summary>
		public static void LoadProvider(NetTiersProvider newProvider, bool setAsDefault)
		{
			lock (providers)
			{
				if (providers[newProvider.Name] != null)
					providers.Remove(newProvider.Name);
				providers.Add(newProvider);
			}
			if (setAsDefault || provider == null)
				provider = newProvider;
		}

		public static void LoadProvider(NetTiersProvider newProvider)
		{
			LoadProvider(newProvider, false);
		}

		public static void setProvider(NetTiersProvider newProvider)
		{
			provider = newProvider;
		}

		public static AvisosProviderBase AvisosProvider { get { return Provider.AvisosProvider; } }
		public static AvisosTextosProviderBase AvisosTextosProvider { get { return Provider.AvisosTextosProvider; } }
		public static CatalogoProviderBase CatalogoProvider { get { return Provider.CatalogoProvider; } }
		public static CatarticulosProviderBase CatarticulosProvider { get { return Provider.CatarticulosProvider; } }
	}
}
