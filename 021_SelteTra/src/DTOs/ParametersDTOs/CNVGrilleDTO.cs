/*
 * Has the same element set as CNVAGrilleDTO, CX through GL2 as strings, but is a separate type.
 * ParameterDTO.Equals compares only TYP, so an instance of each with the same TYP counts as equal.
 */
using System.Xml.Serialization;
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVGrilleDTO:ParameterDTO
    {
        [XmlElement("CX")]
        public string CX { get; set; }
        [XmlElement("CL")]
        public string CL { get; set; }
        [XmlElement("GX")]
        public string GX { get; set; }
        [XmlElement("GL")]
        public string GL { get; set; }
        [XmlElement("GX1")]
        public string GX1 { get; set; }
        [XmlElement("GL1")]
        public string GL1 { get; set; }
        [XmlElement("GX2")]
        public string GX2 { get; set; }
        [XmlElement("GL2")]
        public string GL2 { get; set; }
    }
}
