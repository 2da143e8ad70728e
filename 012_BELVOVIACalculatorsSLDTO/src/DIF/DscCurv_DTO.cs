/*
 * Internal subclass of DifusorBase_DTO, visible only inside this assembly. It adds L, R, slot and
 * option strings, including five numbered ACCESORIOSK1… properties. It carries no [Serializable]
 * of its own, so formatters that require the attribute reject it.
 */
namespace BELVOVIA.Calculators.SLDTO.DIF
{
	internal class DscCurv_DTO : DifusorBase_DTO
	{
		public int L { get; set; }
		public int R { get; set; }
		/// <summary>
		/// COMPUERTA is a nullable string here, as it is in Difusor_DTO.
		/// </summary>
		public string? COMPUERTA { get; set; }
		public string? AIRE { get; set; }
		public string? LAMAS { get; set; }
		public int RANURAS { get; set; }
		public string? MARCOSUPERFICIE { get; set; }
		public string? LAMASDESING { get; set; }
		public string? FIJACION { get; set; }
		public string? ACCESORIOS1 { get; set; }
		public string? ACCESORIOS2 { get; set; }
		public string? ACCESORIOSK11 { get; set; }
		public string? ACCESORIOSK12 { get; set; }
		public string? ACCESORIOSK13 { get; set; }
		public string? ACCESORIOSK14 { get; set; }
		public string? ACCESORIOSK15 { get; set; }
	}
}
