/*
 * Adds only a double LIBRE to everything inherited from Compuerta_DTO.
 */
namespace BELVOVIA.Calculators.SLDTO.BK
{
    public class BKQ_DTO : Compuerta_DTO
    {
        public double LIBRE { get; set; }
    }
}
