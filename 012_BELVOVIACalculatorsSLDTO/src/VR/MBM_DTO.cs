/*
 * Adds diameter D, AREA, a double VS and string options including MOTOR to ReguladorBase_DTO,
 * without logic or [Serializable].
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class MBM_DTO : ReguladorBase_DTO
    {
        public int D { get; set; }
        public double AREA { get; set; }
        public double VS { get; set; }
        public string AIRE { get; set; }
        public string ZSQ { get; set; }
        public string FDS { get; set; }
        public string MOTOR { get; set; }
    }
}
