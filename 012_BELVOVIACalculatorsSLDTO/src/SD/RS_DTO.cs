/*
 * Adds a MODELO string, integer DIAMETRO and PARED, and finishing and connection strings to
 * SilenciadorBase_DTO; it has no geometry members like MAKS_DTO's.
 */
namespace BELVOVIA.Calculators.SLDTO.SD
{
    public class RS_DTO : SilenciadorBase_DTO
    {
        public string MODELO { get; set; }
        public int DIAMETRO { get; set; }
        public int PARED { get; set; }
        public string BARNIZ { get; set; }
        public string CONEXION { get; set; }
        public string CONTRABRIDA { get; set; }
        public string BRIDA { get; set; }
    }
}
