/*
 * Declares no members of its own and inherits everything from LimitDTO.
 */
namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    public class RSLimitDTO : LimitDTO
    {
    }
}
