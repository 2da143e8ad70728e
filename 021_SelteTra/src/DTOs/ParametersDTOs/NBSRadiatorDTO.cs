namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Volumen del radiador" de la familia (DR_BIM_RAD_F_NoBaja temp_1.0).
    /// </summary>
    public class NBSRadiatorDTO : ParameterDTO
    {
        /// <summary>
        /// Volumen del radiador (VOL)
        /// </summary>
        [XmlElement("VOL")]
        public string VOL { get; set; }

        /// <summary>
        /// XmlSerializer needs this public parameterless constructor. VOL is a string, so a missing
        /// element leaves it null.
        /// </summary>
        public NBSRadiatorDTO() : base()
        { }
    }
}
