namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Volumen del radiador" de la familia (DR_BIM_RAD_F_Acumula).
    /// </summary>
    public class AQSRadiatorDTO : ParameterDTO
    {
        /// <summary>
        /// Volumen del acumula (VOL)
        /// </summary>
        [XmlElement("VOL")]
        public string VOL { get; set; }
        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. VOL is a string, so a
        /// missing element leaves it null.
        /// </summary>
        public AQSRadiatorDTO() : base()
        {
        }
    }
}
