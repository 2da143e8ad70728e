/*
 * Adds size and string option members to ReguladorBase_DTO, redeclaring two of them.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VRAOLD_DTO : ReguladorBase_DTO
    {
        /// <summary>
        /// FORMA and CONSTRUCCION hide the base members of the same names; the base copies stay
        /// separate and unset unless written through a base reference.
        /// </summary>
        public string FORMA { get; set; }
        public string CONSTRUCCION { get; set; }
        public string JK { get; set; }
        public int B { get; set; }
        public int H { get; set; }
        public int D { get; set; }
        public double AREA { get; set; }
        public string AIRE { get; set; }
        public string ZSQ { get; set; }
        public string DS { get; set; }
        public string FDS { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
    }
}
