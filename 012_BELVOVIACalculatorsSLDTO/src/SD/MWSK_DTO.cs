/*
 * Shares the four integer geometry members and AERO with MAKS_DTO but declares them separately,
 * and adds MODELO, BARNIZ and MARCO strings.
 */
namespace BELVOVIA.Calculators.SLDTO.SD
{
    public class MWSK_DTO : SilenciadorBase_DTO
    {
        public string MODELO { get; set; }
        public int BASE { get; set; }
        public int NUMCELDAS { get; set; }
        public int ESPACIO { get; set; }
        public int ALTURA { get; set; }
        public string AERO { get; set; }
        public string BARNIZ { get; set; }
        public string MARCO { get; set; }
    }
}
