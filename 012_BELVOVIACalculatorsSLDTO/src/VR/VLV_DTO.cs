/*
 * Adds NW, AREA and string options, including separate MOTOR and MOTORTEXTO, to ReguladorBase_DTO,
 * without logic.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VLV_DTO : ReguladorBase_DTO
    {
        public int NW { get; set; }
        public double AREA { get; set; }
        public string AIRE { get; set; }
        public string MODO { get; set; }
        public string CONEXION { get; set; }
        public string MATERIAL { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
    }
}
