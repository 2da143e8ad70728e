/*
 * Adds four nullable strings to CombiBase_DTO. Three of them repeat CombiPIL_DTO's members.
 */
namespace BELVOVIA.Calculators.SLDTO.COMBI
{
	public class CombiDQJ_DTO : CombiBase_DTO
	{
		public string? LAMAS { get; set; }
		public string? PLACA { get; set; }
		public string? SAKCOMPUERTA { get; set; }
		public string? SAKJUNTA { get; set; }
	}
}
