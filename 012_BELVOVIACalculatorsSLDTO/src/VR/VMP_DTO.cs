/*
 * Adds dimensions B, H and D, AREA, a double VS and string options to ReguladorBase_DTO.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VMP_DTO : ReguladorBase_DTO
    {
        /// <summary>
        /// FORMA hides ReguladorBase_DTO.FORMA, so a base-typed reference reads a different,
        /// possibly null, value.
        /// </summary>
        public string FORMA { get; set; }
        public int B { get; set; }
        public int H { get; set; }
        public int D { get; set; }
        public double AREA { get; set; }
        public double VS { get; set; }
        public string MATERIAL { get; set; }
        public string CONEXION { get; set; }
        public string DS { get; set; }
        public string MOTOR { get; set; }
        public string ZSQ { get; set; }
    }
}
