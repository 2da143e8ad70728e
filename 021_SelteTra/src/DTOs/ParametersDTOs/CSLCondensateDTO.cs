namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Condensados" de la familia (CS_BIM_AGU_C_3VCal).
    /// </summary>
    public class CSLCondensateDTO : ParameterDTO
    {
        /// <summary>
        /// Colocación del primer grifo de drenaje
        /// </summary>
        [XmlElement("K1")]
        public string K1 { get; set; }

        /// <summary>
        /// Posición del segundo grifo de drenaje (K2)
        /// </summary>
        [XmlElement("K2")]
        public string K2 { get; set; }

        /// <summary>
        /// Ubicación del grifo de drenaje (KD)
        /// </summary>
        [XmlElement("KD")]
        public string KD { get; set; }

        /// <summary>
        /// Kept for XmlSerializer, which needs a public parameterless constructor. K1, K2 and KD
        /// are strings, so a missing element leaves the property null rather than zero.
        /// </summary>
        public CSLCondensateDTO() : base()
        { }
    }
}
