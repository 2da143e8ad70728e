using BELVOVIA.Reports.Catalogo.DTO.Common;

namespace BELVOVIA.Reports.Catalogo.DTO.Rej
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoRejDTO : ListadoBaseDTO
    {
    }
}
