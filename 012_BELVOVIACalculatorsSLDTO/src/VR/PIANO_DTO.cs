/*
 * Adds NW, AREA and string option members to ReguladorBase_DTO. MOTOR and MOTORTEXTO are separate
 * strings, so setting one does not update the other.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class PIANO_DTO : ReguladorBase_DTO
    {
        public int NW { get; set; }
        public double AREA { get; set; }
        public string AIRE { get; set; }
        public string FDS { get; set; }
        public string MATERIAL { get; set; }
        public string LADO { get; set; }
        public string EJECUCION { get; set; }
        public string ACTUADOR { get; set; }
        public string MODO { get; set; }
        public string COMPUERTA { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
    }
}
