/*
 * Calculation DTO that declares nothing of its own and inherits everything from CalculationDTO.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
{
    public class RSCalculationDTO : CalculationDTO
    {
    }
}
