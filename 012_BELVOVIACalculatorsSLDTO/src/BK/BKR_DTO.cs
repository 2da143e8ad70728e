/*
 * Declares no members, so it has exactly BK_DTO's properties under another type.
 */
namespace BELVOVIA.Calculators.SLDTO.BK
{
    public class BKR_DTO : BK_DTO
    {
    }
}
