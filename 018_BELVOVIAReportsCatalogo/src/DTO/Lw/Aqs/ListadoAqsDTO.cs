using BELVOVIA.Calculators.SLDTO.AguaWSS;

namespace BELVOVIA.Reports.Catalogo.DTO.Lw.Aqs
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    [System.CLSCompliant(true)]
    public class ListadoAqsDTO : AQUARIS_DTO
    {
        /// <summary>
        /// ID is the only member added to the inherited calculator fields, kept as a string.
        /// </summary>
        public string ID { get; set; }
    }
}
