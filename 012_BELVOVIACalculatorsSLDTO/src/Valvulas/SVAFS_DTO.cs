/*
 * An empty subclass of Valvula_DTO, like SVAFF_DTO, that adds no members and only gives a distinct
 * type.
 */
namespace BELVOVIA.Calculators.SLDTO.Valvulas
{
    public class SVAFS_DTO : Valvula_DTO
    {
    }
}
