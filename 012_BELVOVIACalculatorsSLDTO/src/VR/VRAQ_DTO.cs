/*
 * Adds B, H, AREA and string options to ReguladorBase_DTO. Its member list equals VAQS_DTO's plus
 * EJECUCION, but it does not derive from that class.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VRAQ_DTO : ReguladorBase_DTO
    {
        public int B { get; set; }
        public int H { get; set; }
        public double AREA { get; set; }
        public string EJECUCION { get; set; }
        public string MATERIAL { get; set; }
        public string MODO { get; set; }
        public string CONEXION { get; set; }
        public string DS { get; set; }
        public string COMPUERTA { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
        public string MOTORAJUSTEMINIMO { get; set; }
        public string ZSQ { get; set; }
    }
}
