namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Radiador" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601RadiatorDTO : ParameterDTO
    {
        /// <summary>
        /// Volumen del radiador (VOL)
        /// </summary>
        [XmlElement("VOL")]
        public string VOL { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. VOL is a string, so a
        /// missing element leaves it null.
        /// </summary>
        public D601RadiatorDTO() : base()
        {
        }
    }
}
