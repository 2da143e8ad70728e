namespace SelteTra.DTOs.ParametersDTOs
{
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Parámetro AQS" de la familia (DR_BIM_RAD_F_Acumula).
    /// </summary>
    public class AQSParameterDTO : ParameterDTO
    {
        /// <summary>
        /// Longitud de la tapa del acumula (LONG. TAPA)
        /// </summary>
        [XmlElement("L")]
        public string L { get; set; }

        /// <summary>
        /// Cota de eje de acumula (CDN)
        /// </summary>
        [XmlElement("CDN")]
        public string CDN { get; set; }

        /// <summary>
        /// Cota desde el suelo hasta el tubo de calefacción (CG)
        /// </summary>
        [XmlElement("CG")]
        public string CG { get; set; }

        /// <summary>
        /// Cota desde el suelo hasta el tubo de carga (CL1)
        /// </summary>
        [XmlElement("CL1")]
        public string CL1 { get; set; }

        /// <summary>
        /// Cota tubo agua fría (CDY)
        /// </summary>
        [XmlElement("CDY")]
        public string CDY { get; set; }

        /// <summary>
        /// Cota ida y retorno (CDZ)
        /// </summary>
        [XmlElement("CDZ")]
        public string CDZ { get; set; }

        /// <summary>
        /// Cota a tubo agua acum. (CD)
        /// </summary>
        [XmlElement("CD")]
        public string CD { get; set; }

        /// <summary>
        /// Cota de tubo agua caliente (CDH)
        /// </summary>
        [XmlElement("CDH")]
        public string CDH { get; set; }

        /// <summary>
        /// Diámetro de la brida del acumula (HDN)
        /// </summary>
        [XmlElement("HDN")]
        public string HDN { get; set; }

        /// <summary>
        /// Altura desde el suelo hasta el tubo de calefacción (HG)
        /// </summary>
        [XmlElement("HG")]
        public string HG { get; set; }

        /// <summary>
        /// Altura desde el suelo hasta el tubo de carga (HL1)
        /// </summary>
        [XmlElement("HL1")]
        public string HL1 { get; set; }

        /// <summary>
        /// Distancia tubo agua fría (HDY)
        /// </summary>
        [XmlElement("HDY")]
        public string HDY { get; set; }

        /// <summary>
        /// Distancia tubo ida y retorno (HDZ)
        /// </summary>
        [XmlElement("HDZ")]
        public string HDZ { get; set; }

        /// <summary>
        /// Distancia a tubo agua acum. (HD)
        /// </summary>
        [XmlElement("HD")]
        public string HD { get; set; }

        /// <summary>
        /// Distancia a tubo agua caliente (HDH)
        /// </summary>
        [XmlElement("HDH")]
        public string HDH { get; set; }

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor to create this class when reading
        /// XML, so removing it breaks deserialization. Every measurement here is a string, so a
        /// value is read and written exactly as it appears in the XML, including empty or
        /// non-numeric text; any parsing happens wherever the value is used. The XmlElement names
        /// must match the element names in stored files, so renaming a property is safe but
        /// changing an element name is not.
        /// </summary>
        public AQSParameterDTO() : base()
        {
        }
    }
}
