using BELVOVIA.Calculators.SLDTO.GIT;

namespace BELVOVIA.Reports.Products.DTO
{
    /// <summary>
    /// Todos los miembros de Rejilla_DTO, para la ficha del producto.
    /// </summary>
    public class GitDataSheetDTO : Rejilla_DTO
    {
    }
}
