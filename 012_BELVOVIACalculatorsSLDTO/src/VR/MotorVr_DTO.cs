/*
 * A standalone record of a motor entry: string Id and Texto, an int Tipo, and two int pairs,
 * AjusteMin/AjusteMax and VsMin/VsMax. The class does not enforce Min ≤ Max.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class MotorVr_DTO
    {
        public string Id { get; set; }
        public string Texto { get; set; }
        public int Tipo { get; set; }
        public int AjusteMin { get; set; }
        public int AjusteMax { get; set; }
        public int VsMin { get; set; }
        public int VsMax { get; set; }
    }
}
