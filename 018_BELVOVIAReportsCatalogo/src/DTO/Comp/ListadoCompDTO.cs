using BELVOVIA.Reports.Catalogo.DTO.Common;

namespace BELVOVIA.Reports.Catalogo.DTO.Comp
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoCompDTO : ListadoBaseRuidoDTO
    {
    }
}
