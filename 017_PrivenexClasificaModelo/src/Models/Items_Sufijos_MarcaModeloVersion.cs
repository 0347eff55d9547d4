/*
 * Suffix value and brand-model-version text for a declaration item, keyed by all four columns so
 * one item can hold many rows.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class Items_Sufijos_MarcaModeloVersion
	{
		[Key]
		[Column(Order = 0)]
		public string Despacho { get; set; }
		[Key]
		[Column(Order = 1)]
		public int Item { get; set; }
		[Key]
		[Column(Order = 2)]
		public string SufijoValor { get; set; }
		[Key]
		[Column(Order = 3)]
		public string MarcaModeloVersion { get; set; }
		public string Fecha { get; set; }
		/// <summary>
		/// Returns only the two text fields; Despacho, Item and Fecha stay out of the view.
		/// </summary>
		public Items_Sufijos_MarcaModeloVersionView GetView()
		{
			return new Items_Sufijos_MarcaModeloVersionView
			{
				SufijoValor = this.SufijoValor,
				MarcaModeloVersion = this.MarcaModeloVersion,
			};
		}
		
	}
}
