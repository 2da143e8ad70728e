namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Dimensiones del suelo técnico" de la familia (CS_BIM_AGU_C_3VCal).
    /// </summary>
    public class CSLDimensionDTO : ParameterDTO
    {
        /// <summary>
        /// Dimensión B (B)
        /// </summary>
        [XmlElement("B")]
        public string B { get; set; }

        /// <summary>
        /// Posición del radiador (RY1)
        /// </summary>
        [XmlElement("RY1")]
        public string RY1 { get; set; }

        /// <summary>
        /// Dimensión (RY2)
        /// </summary>
        [XmlElement("RY2")]
        public string RY2 { get; set; }

        /// <summary>
        /// Altura del suelo técnico (RY3)
        /// </summary>
        [XmlElement("RY3")]
        public string RY3 { get; set; }

        /// <summary>
        /// Altura del soporte salida de pared (RY4)
        /// </summary>
        [XmlElement("RY4")]
        public string RY4 { get; set; }

        /// <summary>
        /// Altura del soporte de radiador (RY5)
        /// </summary>
        [XmlElement("RY5")]
        public string RY5 { get; set; }

        /// <summary>
        /// Posición del radiador(DY1)
        /// </summary>
        [XmlElement("DY1")]
        public string DY1 { get; set; }

        /// <summary>
        /// Dimensión (DY2)
        /// </summary>
        [XmlElement("DY2")]
        public string DY2 { get; set; }

        /// <summary>
        /// Anchura del sistema (M)
        /// </summary>
        [XmlElement("M")]
        public string M { get; set; }

        /// <summary>
        /// L1, H1, L2 and H2 have no description, and the code gives no meaning for them beyond
        /// their XML element names, which must stay as they are to match stored files.
        /// </summary>
        [XmlElement("L1")]
        public string L1 { get; set; }

        [XmlElement("H1")]
        public string H1 { get; set; }

        [XmlElement("L2")]
        public string L2 { get; set; }

        [XmlElement("H2")]
        public string H2 { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. Every property in this
        /// class is a string, so a value that is absent from the XML stays null, and text that is
        /// empty or non-numeric passes through unchanged and is read and written as it stands.
        /// </summary>
        public CSLDimensionDTO() : base()
        { }

    }
}
