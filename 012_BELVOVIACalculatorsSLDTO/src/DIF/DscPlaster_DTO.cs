/*
 * Internal subclass of DifusorBase_DTO, usable only within this assembly. It adds L, slot count
 * and frame and fixing strings, plus ACCESORIOS and three numbered ACCESORIOSKS… variants. It
 * lacks its own [Serializable], so it is not serializable by formatters that require the
 * attribute.
 */
namespace BELVOVIA.Calculators.SLDTO.DIF
{
	internal class DscPlaster_DTO : DifusorBase_DTO
	{
		public int L { get; set; }
		public string? AIRE { get; set; }
		public string? COMPUERTA { get; set; }
		public string? LAMAS { get; set; }
		public int RANURAS { get; set; }
		public string? MARCOSUPERFICIE { get; set; }
		public string? MARCOFORMA { get; set; }
		public string? LAMASDESING { get; set; }
		public string? FIJACION { get; set; }
		public string? ACCESORIOS { get; set; }
		public string? ACCESORIOSKS1 { get; set; }
		public string? ACCESORIOSKS2 { get; set; }
		public string? ACCESORIOSKS3 { get; set; }
	}
}
