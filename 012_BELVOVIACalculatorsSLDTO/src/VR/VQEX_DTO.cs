/*
 * Adds B, H, AREA and string options to ReguladorBase_DTO. It has the same members as VAQS_DTO
 * except CONEXION and MOTORAJUSTEMINIMO, which it lacks.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VQEX_DTO : ReguladorBase_DTO
    {
        public int B { get; set; }
        public int H { get; set; }
        public double AREA { get; set; }
        public string EJECUCION { get; set; }
        public string DS { get; set; }
        public string MATERIAL { get; set; }
        public string MODO { get; set; }
        public string COMPUERTA { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
        public string ZSQ { get; set; }
    }
}
