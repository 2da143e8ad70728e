/*
 * Adds NW, AREA and string options to ReguladorBase_DTO; its member list matches VRAR_DTO's
 * exactly, though the two are unrelated types.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VARS_DTO : ReguladorBase_DTO
    {
        public int NW { get; set; }
        public double AREA { get; set; }
        public string MATERIAL { get; set; }
        public string MODO { get; set; }
        public string CONEXION { get; set; }
        public string DS { get; set; }
        public string COMPUERTA { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
        public string MOTORAJUSTEMINIMO { get; set; }
    }
}
