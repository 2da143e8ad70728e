/*
 * Empty abstract base of the air and water unit classes.
 */
namespace SelteTra.DTOs.UnitsDTOs
{
    public abstract class UnitsDTO
    {
    }
}
