using BELVOVIA.Calculators.SLDTO.FIL;

namespace BELVOVIA.Reports.Products.DTO
{
    /// <summary>
    /// Todos los miembros de Filtro_DTO, para la ficha del producto.
    /// </summary>
    public class FilDataSheetDTO : Filtro_DTO
    {
    }
}
