namespace SelteTra.DTOs.ParametersDTOs
{
    using System;
    using System.Xml.Serialization;

    /// <summary>
    /// Representa la propiedad "Rejilla radiador" de la familia (DR_BIM_RAD_F_601A).
    /// </summary>
    public class D601RejillaDTO : ParameterDTO
    {
        /// <summary>
        /// Offset inferior (GA)
        /// </summary>
        [XmlElement("GA")]
        public string GA{ get; set; }

        /// <summary>
        /// Offset superior (GB)
        /// </summary>
        [XmlElement("GB")]
        public string GB { get; set; }

        /// <summary>
        /// Distancia desde el suelo hasta el final de la rejilla (GC)
        /// </summary>
        [XmlElement("GC")]
        public string GC { get; set; }

        /// <summary>
        /// Longitud de las 4 placas inferiores (GX1)
        /// </summary>
        [XmlElement("GX1")]
        public string GX1 { get; set; }

        /// <summary>
        /// GX2, GX3 and GMP2 have no description and are kept under their XML element names.
        /// </summary>
        [XmlElement("GX2")]
        public string GX2 { get; set; }

        [XmlElement("GX3")]
        public string GX3 { get; set; }

        /// <summary>
        /// Longitud de las 4 placas superiores (GX4)
        /// </summary>
        [XmlElement("GX4")]
        public string GX4 { get; set; }

        /// <summary>
        /// Alto de la rejilla superior (GY1)
        /// </summary>
        [XmlElement("GY1")]
        public string GY1{ get; set; }

        /// <summary>
        /// Alto de la rejilla inferior (GY2)
        /// </summary>
        [XmlElement("GY2")]
        public string GY2 { get; set; }

        /// <summary>
        /// Grosor inferior tubo interior de la rejilla (GZ1)
        /// </summary>
        [XmlElement("GZ1")]
        public string GZ1 { get; set; }

        /// <summary>
        /// Grosor superior tubo interior de la rejilla (GZ2)
        /// </summary>
        [XmlElement("GZ2")]
        public string GZ2 { get; set; }

        /// <summary>
        /// Distancia entre ejes verticales (GMN)
        /// </summary>
        [XmlElement("GMN")]
        public string GMN { get; set; }

        /// <summary>
        /// Distancia entre líneas verticales de soportes soldados (GMP)
        /// </summary>
        [XmlElement("GMP")]
        public string GMP { get; set; }

        [XmlElement("GMP2")]
        public string GMP2 { get; set; }

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor. Every property here is a
        /// string, so the offsets, lengths and distances are read and written as raw text, with no
        /// numeric check. A missing element leaves its property null. The element names must keep
        /// matching the stored files.
        /// </summary>
        public D601RejillaDTO() : base()
        {
        }
    }
}
