namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Dimensiones del suelo técnico" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601DimensionDTO : ParameterDTO
    {
        /// <summary>
        /// PACCO has no description and is kept only under its XML element name.
        /// </summary>
        [XmlElement("PACCO")]
        public string PACCO { get; set; }

        /// <summary>
        /// Anchura del cuerpo central del soporte (LP)
        /// </summary>
        [XmlElement("LP")]
        public string LP { get; set; }

        /// <summary>
        /// Número de nervios (NL)
        /// </summary>
        [XmlElement("NL")]
        public string NL { get; set; }

        /// <summary>
        /// Longitud del tubo de paso izquierdo (PLM)
        /// </summary>
        [XmlElement("PLM")]
        public double PLM { get; set; }

        /// <summary>
        /// Longitud del tubo de paso derecho (PRM)
        /// </summary>
        [XmlElement("PRM")]
        public double PRM { get; set; }

        /// <summary>
        /// Profundidad del soporte (B)
        /// </summary>
        [XmlElement("B")]
        public string B { get; set; }

        /// <summary>
        /// Longitud del tubo del reenvío Superior (RL)
        /// </summary>
        [XmlElement("RL")]
        public string RL { get; set; }

        /// <summary>
        /// Longitud del tubo del reenvío Inferior(RR)
        /// </summary>
        [XmlElement("RR")]
        public string RR { get; set; }

        /// <summary>
        /// RL2 and RR2 are doubles, unlike RL and RR, which are strings. If their element is
        /// missing they stay 0, and text that is not a number makes deserialization throw.
        /// </summary>
        [XmlElement("RL2")]
        public double RL2 { get; set; }

        [XmlElement("RR2")]
        public double RR2 { get; set; }

        /// <summary>
        /// Posición inferior izquierda del tubo (PZ)
        /// </summary>
        [XmlElement("PZ")]
        public string PZ { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. PLM, PRM, RL2 and RR2 are
        /// doubles, so a missing element reads as 0 and non-numeric text makes the read fail. The
        /// other properties are strings and accept any text.
        /// </summary>
        public D601DimensionDTO() : base()
        {
        }
    }
}
