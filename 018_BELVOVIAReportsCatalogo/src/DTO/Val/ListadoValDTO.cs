using BELVOVIA.Reports.Catalogo.DTO.Common;

namespace BELVOVIA.Reports.Catalogo.DTO.Val
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoValDTO : ListadoBaseDTO
    {
    }
}
