/*
 * Adds NW, AREA and string options to ReguladorBase_DTO, with no logic.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VPEX_DTO : ReguladorBase_DTO
    {
        public int NW { get; set; }
        public double AREA { get; set; }
        public string MODO { get; set; }
        public string COMPUERTA { get; set; }
        public string CONEXION { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
    }
}
