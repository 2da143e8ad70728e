/*
 * Holds C as a double that XmlSerializer parses: 1.5 reads fine, 1,5 fails, and a missing element
 * leaves 0.
 */
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVRadiatorDTO:ParameterDTO
    {
        [System.Xml.Serialization.XmlElement("C")]
        public double C { get; set; }
    }
}
