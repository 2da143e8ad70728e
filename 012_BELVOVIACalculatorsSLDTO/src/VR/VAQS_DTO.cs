/*
 * Adds B, H, AREA and string options to ReguladorBase_DTO, with no logic.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VAQS_DTO : ReguladorBase_DTO
    {
        public int B { get; set; }
        public int H { get; set; }
        public double AREA { get; set; }
        public string MATERIAL { get; set; }
        public string MODO { get; set; }
        public string CONEXION { get; set; }
        public string DS { get; set; }
        public string COMPUERTA { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
        /// <summary>
        /// MOTORAJUSTEMINIMO is a string while MotorVr_DTO.AjusteMin is an int, so moving a value
        /// between them needs a conversion.
        /// </summary>
        public string MOTORAJUSTEMINIMO { get; set; }
        public string ZSQ { get; set; }
    } 
}
