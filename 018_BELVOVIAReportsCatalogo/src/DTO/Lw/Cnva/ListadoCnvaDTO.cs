using BELVOVIA.Calculators.SLDTO.AguaWSS;

namespace BELVOVIA.Reports.Catalogo.DTO.Lw.Cnva
{
    /// <summary>
    /// Items para la lista resultados
    /// </summary>
    [System.CLSCompliant(true)]
    public class ListadoCnvaDTO : CNVA_DTO
    {
        /// <summary>
        /// ID is the only member added to the inherited calculator fields.
        /// </summary>
        public string ID { get; set; }
    }
}
