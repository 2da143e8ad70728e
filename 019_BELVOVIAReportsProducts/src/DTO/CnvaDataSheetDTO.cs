using BELVOVIA.Calculators.SLDTO.AguaWSS;

namespace BELVOVIA.Reports.Products.DTO
{
    /// <summary>
    /// Todos los miembros de CNVA_DTO mas las observaciones (Remarks), para la ficha del producto.
    /// </summary>
    public class CnvaDataSheetDTO : CNVA_DTO
    {
        public string Remarks { get; set; }
    }
}
