/*
 * Adds integer geometry values (BASE, NUMCELDAS, ESPACIO, ALTURA) and AERO and PERFIL strings to
 * SilenciadorBase_DTO, without logic.
 */
namespace BELVOVIA.Calculators.SLDTO.SD
{
    public class MAKS_DTO : SilenciadorBase_DTO
    {
        public int BASE { get; set; }
        public int NUMCELDAS { get; set; }
        public int ESPACIO { get; set; }
        public int ALTURA { get; set; }
        public string AERO { get; set; }
        public string PERFIL { get; set; }
    }
}
