/*
 * Declares no members, so it carries exactly BKAEN_DTO's properties under another type.
 */
namespace BELVOVIA.Calculators.SLDTO.BK
{
    public class BKPEN_DTO : BKAEN_DTO
    {
    }
}
