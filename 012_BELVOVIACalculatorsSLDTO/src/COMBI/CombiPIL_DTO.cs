/*
 * Adds three nullable strings that CombiDQJ_DTO also declares separately.
 */
namespace BELVOVIA.Calculators.SLDTO.COMBI
{
	public class CombiPIL_DTO : CombiBase_DTO
	{
		public string? PLACA { get; set; }
		public string? SAKCOMPUERTA { get; set; }
		public string? SAKJUNTA { get; set; }
	}
}
