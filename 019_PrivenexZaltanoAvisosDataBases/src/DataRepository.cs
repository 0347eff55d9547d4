using System;
using System.Configuration.Provider;
using Privenex.ZaltanoAvisos.Data.Bases;

namespace Privenex.ZaltanoAvisos.Data
{
	/// <summary>
	/// The current provider, whose table providers the program uses.
	/// </summary>
	public static class DataRepository
	{
		private static NetTiersProvider provider;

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

		/// <summary>With setAsDefault (or when none is loaded yet) the provider becomes current.</summary>
		public static void LoadProvider(NetTiersProvider newProvider, bool setAsDefault)
		{
			if (setAsDefault || provider == null)
				provider = newProvider;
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
