using BELVOVIA.Reports.Catalogo.DTO.Common;

namespace BELVOVIA.Reports.Catalogo.DTO.Reg
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    public class ListadoRegDTO : ListadoBaseRuidoDTO
    {
    }
}
