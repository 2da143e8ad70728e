using BELVOVIA.Reports.Catalogo.DTO.Common;

namespace BELVOVIA.Reports.Catalogo.DTO.Dif
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoDifDTO : ListadoBaseDTO
    {
    }
}
