/*
 * Holds one string element, DA, beside the inherited TYP.
 */
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CTTAirConnectingDiameterDTO:ParameterDTO
    {
        [System.Xml.Serialization.XmlElement("DA")]
        public string DA { get; set; }
    }
}
