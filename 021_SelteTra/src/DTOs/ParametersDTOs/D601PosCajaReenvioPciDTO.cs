namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Posición de la caja de reenvío PCI" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601PosCajaReenvioPciDTO : ParameterDTO
    {
        /// <summary>
        /// Distancia lateral izquierda inferior (PVDL1)
        /// </summary>
        [XmlElement("PVDL1")]
        public string PVDL1 { get; set; }

        /// <summary>
        /// PVDL2, PVDL3, PVDR2 and PVDR3 have no description; only their element names tie them to
        /// the stored XML.
        /// </summary>
        [XmlElement("PVDL2")]
        public string PVDL2 { get; set; }

        [XmlElement("PVDL3")]
        public string PVDL3 { get; set; }

        /// <summary>
        /// Distancia lateral derecha inferior (PVDR1)
        /// </summary>
        [XmlElement("PVDR1")]
        public string PVDR1 { get; set; }

        [XmlElement("PVDR2")]
        public string PVDR2 { get; set; }

        [XmlElement("PVDR3")]
        public string PVDR3 { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. All six distances are
        /// strings, so a missing element leaves its property null.
        /// </summary>
        public D601PosCajaReenvioPciDTO() : base()
        {
        }
    }
}
