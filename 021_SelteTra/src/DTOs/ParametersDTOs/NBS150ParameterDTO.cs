/*
 * Maps twenty-five elements, LB through FZ, each to a string property of the same name, on top of
 * the inherited TYP. No value is parsed or validated here, so numbers arrive as raw text and a
 * missing element leaves null. Serializing writes TYP first, then these in declaration order.
 */
using System.Xml.Serialization;

namespace SelteTra.DTOs.ParametersDTOs
{
    public class NBS150ParameterDTO : ParameterDTO
    {
        /// <summary>
        /// XML element names are case-sensitive, so an input element named lb would not bind here
        /// and LB would stay null.
        /// </summary>
        [XmlElement("LB")]
        public string LB { get; set; }
        [XmlElement("NFX")]
        public string NFX { get; set; }
        [XmlElement("NV")]
        public string NV { get; set; }
        [XmlElement("EB")]
        public string EB { get; set; }
        [XmlElement("HK")]
        public string HK { get; set; }
        [XmlElement("MB")]
        public string MB { get; set; }
        [XmlElement("NFZ")]
        public string NFZ { get; set; }
        [XmlElement("MFX")]
        public string MFX { get; set; }
        [XmlElement("MFE")]
        public string MFE { get; set; }
        [XmlElement("CTH")]
        public string CTH { get; set; }
        [XmlElement("MFZ")]
        public string MFZ { get; set; }
        [XmlElement("MFEZ")]
        public string MFEZ { get; set; }
        [XmlElement("CTV")]
        public string CTV { get; set; }
        [XmlElement("PCE")]
        public string PCE { get; set; }
        [XmlElement("DB")]
        public string DB { get; set; }
        [XmlElement("HKX")]
        public string HKX { get; set; }
        [XmlElement("LY")]
        public string LY { get; set; }
        [XmlElement("LM")]
        public string LM { get; set; }
        [XmlElement("MX")]
        public string MX { get; set; }
        [XmlElement("MBR")]
        public string MBR { get; set; }
        [XmlElement("MBI")]
        public string MBI { get; set; }
        [XmlElement("EFX")]
        public string EFX { get; set; }
        [XmlElement("EFZ")]
        public string EFZ { get; set; }
        [XmlElement("FX")]
        public string FX { get; set; }
        [XmlElement("FZ")]
        public string FZ { get; set; }
    }
}
