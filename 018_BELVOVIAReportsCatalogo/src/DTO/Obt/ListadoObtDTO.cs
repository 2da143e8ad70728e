using BELVOVIA.Reports.Catalogo.DTO.Common;

namespace BELVOVIA.Reports.Catalogo.DTO.Obt
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoObtDTO : ListadoBaseDTO
    {
    }
}
