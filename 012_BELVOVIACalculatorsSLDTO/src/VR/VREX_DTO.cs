/*
 * Adds AREA and string options to ReguladorBase_DTO. It has no size member of its own, unlike NW
 * in VPEX_DTO or B and H in VQEX_DTO.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VREX_DTO : ReguladorBase_DTO
    {
        public double AREA { get; set; }
        public string DS { get; set; }
        public string MATERIAL { get; set; }
        public string MODO { get; set; }
        public string COMPUERTA { get; set; }
        public string CONEXION { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
    }
}
