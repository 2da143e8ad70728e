/*
 * Holds the R and C elements as text, beside the inherited TYP element.
 */
using System.Xml.Serialization;  namespace SelteTra.DTOs.ParametersDTOs
{
    public class CTTRadiatorDTO:ParameterDTO
    {
        [XmlElement("R")]
        public string R { get; set; }
        [XmlElement("C")]
        public string C { get; set; }
    }
}
