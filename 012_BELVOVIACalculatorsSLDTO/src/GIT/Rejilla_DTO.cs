/*
 * Extends RejillaBase_DTO with size, mounting and option values, mostly strings plus ints for NW,
 * H, B, L, CARAS, RANURAS and DS. It stores them as given and checks nothing.
 */
namespace BELVOVIA.Calculators.SLDTO.GIT
{
    public class Rejilla_DTO : RejillaBase_DTO
    {
        public int NW { get; set; }
        public int H { get; set; }
        public int B { get; set; }
        public int L { get; set; }
        public double SEPARA { get; set; }
        public string AIRE { get; set; }
        /// <summary>
        /// This VK hides the inherited RejillaBase_DTO.VK, so two separate values exist and the one
        /// read depends on the static type of the reference.
        /// </summary>
        public double VK { get; set; }
        /// <summary>
        /// COMPUERTA is an int here but a string in DifusorBaseAudix_DTO and the VR records, so
        /// values need converting between them.
        /// </summary>
        public int COMPUERTA { get; set; }
        public string MONTAJE { get; set; }
        public string TEMPERATURA { get; set; }
        public string LAMAS { get; set; }
        public string TECHO { get; set; }
        public int CARAS { get; set; }
        public int RANURAS { get; set; }
        public string SAK { get; set; }
        public string S { get; set; }
        public string OPCIONES { get; set; }
        public string DV { get; set; }
        public int DS { get; set; }
        public string RS { get; set; }
        public string SS { get; set; }
        public string GD { get; set; }
    }
}
