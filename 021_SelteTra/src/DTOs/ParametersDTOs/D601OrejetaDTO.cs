namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Orejetas con tetón" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601OrejetaDTO : ParameterDTO
    {
        /// <summary>
        /// Número de orejetas (NO)
        /// </summary>
        [XmlElement("NO")]
        public string NO { get; set; }

        /// <summary>
        /// Posición orejetas izquierda inferior (PZ2)
        /// </summary>
        [XmlElement("PZ2")]
        public string PZ2 { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. NO is a count, but it is
        /// kept as a string, so it is not checked as a number when read.
        /// </summary>
        public D601OrejetaDTO() : base()
        {
        }
    }
}
