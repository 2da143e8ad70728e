/*
 * An empty subclass of Valvula_DTO that only gives its data a distinct type for type checks and
 * overloads.
 */
namespace BELVOVIA.Calculators.SLDTO.Valvulas
{
    public class SVAFF_DTO : Valvula_DTO
    {
    }
}
