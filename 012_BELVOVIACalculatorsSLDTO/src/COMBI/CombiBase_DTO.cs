/*
 * Common base for the COMBI types. Unlike the DTOs declared with null!, its strings are string?
 * without an initializer, so null is both their starting and permitted value. Numbers start at 0.
 */
namespace BELVOVIA.Calculators.SLDTO.COMBI
{
	public class CombiBase_DTO
	{
		//COMMON
		public string? MODELO { get; set; }
		public int NW { get; set; }
		public string? AIRE { get; set; }
		public int VZU { get; set; }
		public int VAB { get; set; }
		public int LWA { get; set; }
		public int LWAzu { get; set; }
		public int LWAab { get; set; }
		public int APTzu { get; set; }
		public int APTab { get; set; }
		/// <summary>
		/// X, Y and the values through TV are doubles. The VZU/VAB and zu/ab pairs above are ints.
		/// </summary>
		public double X { get; set; }
		public double Y { get; set; }
		public double VMAX { get; set; }
		public double VMIT { get; set; }
		public double ATH { get; set; }
		public double XKR { get; set; }
		public double ATK { get; set; }
		public double YH { get; set; }
		public double I { get; set; }
		public double TV { get; set; }
		public double PRECIO { get; set; }
		public string? PG { get; set; }
		public string? DLLVERSION { get; set; }
		public string? CODIGO { get; set; }
		public string? TEXTO { get; set; }
		//EXTRAS SOLUTOOLS
		public string? SK_CODIGO { get; set; }
		public string? SK_TEXTO { get; set; }
	}
}
