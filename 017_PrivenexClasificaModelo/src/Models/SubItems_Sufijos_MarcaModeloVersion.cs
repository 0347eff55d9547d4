/*
 * Suffix value and brand-model-version text for a declaration sub-item, under a four-part key of
 * ID, Despacho, Item and SubItem.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Privenex.Clasifica.Modelo.ViewModels;

namespace Privenex.Clasifica.Modelo.Models
{
	public class SubItems_Sufijos_MarcaModeloVersion
	{
		[Key]
		[Column(Order = 1)]
		public int ID { get; set; }
		[Key]
		[Column(Order = 2)]
		public string Despacho { get; set; }
		[Key]
		[Column(Order = 3)]
		public int Item { get; set; }
		[Key]
		[Column(Order = 4)]
		public int SubItem { get; set; }
		public string SufijoValor { get; set; }
		public string MarcaModeloVersion { get; set; }
		public string Fecha { get; set; }
		/// <summary>
		/// Only SufijoValor and MarcaModeloVersion reach the view; the key parts and Fecha are left
		/// out.
		/// </summary>
		public SubItems_Sufijos_MarcaModeloVersionView GetView()
		{
			return new SubItems_Sufijos_MarcaModeloVersionView
			{
				SufijoValor = this.SufijoValor,
				MarcaModeloVersion = this.MarcaModeloVersion,
			};
		}
	}
}
