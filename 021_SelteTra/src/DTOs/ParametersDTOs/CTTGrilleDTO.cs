/*
 * Carries ten string elements, T through WY, on top of TYP. XmlSerializer writes the inherited TYP
 * before them, then the rest in declaration order. On reading, an element missing from the input
 * leaves its property null.
 */
using System.Xml.Serialization;
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CTTGrilleDTO:ParameterDTO
    {
        [XmlElement("T")]
        public string T { get; set; }
        [XmlElement("T1")]
        public string T1 { get; set; }
        [XmlElement("G")]
        public string G { get; set; }
        [XmlElement("G1")]
        public string G1 { get; set; }
        [XmlElement("G2")]
        public string G2 { get; set; }
        [XmlElement("G3")]
        public string G3 { get; set; }
        [XmlElement("G4")]
        public string G4 { get; set; }
        [XmlElement("G5")]
        public string G5 { get; set; }
        [XmlElement("DY")]
        public string DY { get; set; }
        [XmlElement("WY")]
        public string WY { get; set; }
    }
}
