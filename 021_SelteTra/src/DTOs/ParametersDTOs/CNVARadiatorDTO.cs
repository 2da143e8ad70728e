/*
 * Holds R and C as strings, so unlike CNVRadiatorDTO, C here is never parsed as a number.
 */
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVARadiatorDTO:ParameterDTO
    {
        [System.Xml.Serialization.XmlElement("R")]
        public string R { get; set; }
        [System.Xml.Serialization.XmlElement("C")]
        public string C { get; set; }
    }
}
