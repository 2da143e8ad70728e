namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Dimensiones del radiador" de la familia (DR_BIM_RAD_F_NoBaja verde_1.0).
    /// </summary>
    public class CNVADimensionDTO : ParameterDTO
    {
        /// <summary>
        /// Número de elementos (NL)
        /// </summary>
        [XmlElement("NL")]
        public string NL { get; set; }

        /// <summary>
        /// Altura del acumulador (H)
        /// </summary>
        [XmlElement("H")]
        public string H { get; set; }

        /// <summary>
        /// Distancia de separación y. Se corrige a este lado el replanteo (WSY)
        /// </summary>
        [XmlElement("WSY")]
        public string WSY { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. NL is a count, but it is
        /// kept as a string like H and WSY, so it is not checked as a number and a missing element
        /// leaves it null.
        /// </summary>
        public CNVADimensionDTO() : base()
        {
        }
    }
}
