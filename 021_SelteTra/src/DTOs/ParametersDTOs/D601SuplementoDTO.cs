namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Suplemento" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601SuplementoDTO : ParameterDTO
    {
        /// <summary>
        /// Espesor izquierdo (PSL)
        /// </summary>
        [XmlElement("PSL")]
        public double PSL { get; set; }

        /// <summary>
        /// Espesor derecho (PSR)
        /// </summary>
        [XmlElement("PSR")]
        public double PSR { get; set; }

        /// <summary>
        /// Pieza adicional para tetones (PA)
        /// </summary>
        [XmlElement("PA")]
        public string PA { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. PSL and PSR are doubles,
        /// so a missing element reads as 0 and non-numeric text makes deserialization throw. PA is
        /// a string and accepts any text.
        /// </summary>
        public D601SuplementoDTO() : base()
        {
        }
    }
}
