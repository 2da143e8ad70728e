/*
 * Holds seven elements, WZ through LP, as unparsed strings beside the inherited TYP. B also
 * appears in CNVDimensionDTO, but each class binds only its own properties, so the two never share
 * values.
 */
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CTTWaterConnectionDTO:ParameterDTO
    {
        [System.Xml.Serialization.XmlElement("WZ")]
        public string WZ { get; set; }
        [System.Xml.Serialization.XmlElement("B")]
        public string B { get; set; }
        [System.Xml.Serialization.XmlElement("H1")]
        public string H1 { get; set; }
        [System.Xml.Serialization.XmlElement("WX")]
        public string WX { get; set; }
        [System.Xml.Serialization.XmlElement("DX")]
        public string DX { get; set; }
        [System.Xml.Serialization.XmlElement("XP")]
        public string XP { get; set; }
        [System.Xml.Serialization.XmlElement("LP")]
        public string LP { get; set; }
    }
}
