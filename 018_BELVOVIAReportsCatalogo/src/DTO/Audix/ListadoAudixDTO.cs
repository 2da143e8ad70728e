using BELVOVIA.Calculators.SLDTO.Audix;

namespace BELVOVIA.Reports.Catalogo.DTO.Audix
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    [System.CLSCompliant(true)]
    public class ListadoAudixDTO : Audix_DTO
    {
        /// <summary>
        /// ID is the only member added to the inherited calculator fields.
        /// </summary>
        public string ID { get; set; }
    }
}
