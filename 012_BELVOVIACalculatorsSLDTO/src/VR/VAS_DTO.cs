/*
 * Adds NW, AREA, many string options and a second set of condition values to ReguladorBase_DTO.
 * Two members hide base ones of the same name, so the value seen depends on the reference type.
 */
namespace BELVOVIA.Calculators.SLDTO.VR
{
    public class VAS_DTO : ReguladorBase_DTO
    {
        public int NW { get; set; }
        public double AREA { get; set; }
        public string MATERIAL { get; set; }
        public string AIRE { get; set; }
        public string EJECUCION { get; set; }
        public string ACTUADOR { get; set; }
        public string MODO { get; set; }
        public string JUNTA { get; set; }
        public string FDS { get; set; }
        public string UNION { get; set; }
        /// <summary>
        /// This BATERIA hides ReguladorBase_DTO.BATERIA; the two are separate strings.
        /// </summary>
        public string BATERIA { get; set; }
        public string COMPUERTA { get; set; }
        public string MOTOR { get; set; }
        public string MOTORTEXTO { get; set; }
        /// <summary>
        /// This Altitud hides the base Altitud, and writing through one reference leaves the other
        /// at its own value.
        /// </summary>
        public int Altitud { get; set; }
        /// <summary>
        /// Traumc, Tewc, Tswc and Vwc are new properties, separate from the base Traum, Tew, Tsw
        /// and Vw; setting one set does not fill the other.
        /// </summary>
        public double Traumc { get; set; }
        public double Tewc { get; set; }
        public double Tswc { get; set; }
        public int Vwc { get; set; }
    }
}
