/*
 * Binds eight elements, NL through OUTZ, to string properties under the inherited TYP. Nothing
 * converts or checks them, so a consumer must parse each value itself and handle null when an
 * element is missing from the XML.
 */
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVDimensionDTO:ParameterDTO
    {
        [System.Xml.Serialization.XmlElement("NL")]
        public string NL { get; set; }
        [System.Xml.Serialization.XmlElement("H")]
        public string H { get; set; }
        [System.Xml.Serialization.XmlElement("B")]
        public string B { get; set; }
        [System.Xml.Serialization.XmlElement("INY")]
        public string INY { get; set; }
        [System.Xml.Serialization.XmlElement("OUTY")]
        public string OUTY { get; set; }
        [System.Xml.Serialization.XmlElement("INX")]
        public string INX { get; set; }
        [System.Xml.Serialization.XmlElement("INZ")]
        public string INZ { get; set; }
        [System.Xml.Serialization.XmlElement("OUTZ")]
        public string OUTZ { get; set; }
    }
}
