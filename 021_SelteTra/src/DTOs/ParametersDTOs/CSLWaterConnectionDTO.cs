namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Conexiones de agua" de la familia (CS_BIM_AGU_C_3VCal).
    /// </summary>
    public class CSLWaterConnectionDTO : ParameterDTO
    {
        /// <summary>
        /// Posición del tubo de agua hacia gas o calefacción (WA1)
        /// </summary>
        [XmlElement("WA1")]
        public string WA1 { get; set; }

        /// <summary>
        /// WA2 has no description; its element name must stay WA2 to match stored XML.
        /// </summary>
        [XmlElement("WA2")]
        public string WA2 { get; set; }

        /// <summary>
        /// Posición del tubo de agua de gas o calefacción (WB1)
        /// </summary>
        [XmlElement("WB1")]
        public string WB1 { get; set; }

        /// <summary>
        /// Posición del tubo de agua de agua fría (WB2)
        /// </summary>
        [XmlElement("WB2")]
        public string WB2 { get; set; }

        /// <summary>
        /// Posición de conexión hidraúlica de agua fría (WC1)
        /// </summary>
        [XmlElement("WC1")]
        public string WC1 { get; set; }

        /// <summary>
        /// Posición de salida hidraúlica de ida y retorno (WC2)
        /// </summary>
        [XmlElement("WC2")]
        public string WC2 { get; set; }

        /// <summary>
        /// Posición de conexión hidraúlica de calefacción (WD1)
        /// </summary>
        [XmlElement("WD1")]
        public string WD1 { get; set; }

        /// <summary>
        /// Posición de conexión hidraúlica de calefacción / gas (WD2)
        /// </summary>
        [XmlElement("WD2")]
        public string WD2 { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. All eight positions are
        /// strings, so an element that is absent from the XML leaves its property null, and no
        /// property is checked as a number when read. The element names given in XmlElement must
        /// keep matching the stored files.
        /// </summary>
        public CSLWaterConnectionDTO() : base()
        {
        }
    }
}
