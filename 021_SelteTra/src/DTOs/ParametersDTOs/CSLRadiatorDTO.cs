namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Radiador" de la familia (CS_BIM_AGU_C_3VCal).
    /// </summary>
    public class CSLRadiatorDTO : ParameterDTO
    {
        /// <summary>
        /// Longitud del radiador (R)
        /// </summary>
        [XmlElement("R")]
        public string R { get; set; }

        /// <summary>
        /// Distancia a la caja de conexiones (C)
        /// </summary>
        [XmlElement("C")]
        public string C { get; set; }

        /// <summary>
        /// XmlSerializer needs this public parameterless constructor. R and C are strings, so they
        /// are not checked as numbers when they are read.
        /// </summary>
        public CSLRadiatorDTO() : base()
        {
        }
    }
}
