/*
 * An empty class, declared in a namespace apart from the calculator DTOs.
 */
namespace BELVOVIA.Calculators.BELVOVIA.Calculators.SLDTO.AguaWSS
{
    public class AguaWSSBase_DTO
    {
        
    }
}
