namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Conexiones de aire" de la familia (CS_BIM_AGU_C_3VCal).
    /// </summary>
    public class CSLAirConnectingDTO : ParameterDTO
    {
        /// <summary>
        /// Posición del purgador de aire de seguridad (PD)
        /// </summary>
        [XmlElement("PD")]
        public string PD { get; set; }

        /// <summary>
        /// XmlSerializer creates this class through this public parameterless constructor. PD is
        /// kept as a string, so it holds whatever text the XML element carries.
        /// </summary>
        public CSLAirConnectingDTO() : base()
        { }
    }
}
