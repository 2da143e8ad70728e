/*
 * Holds the D, DGD and PZ elements as strings; nothing sets defaults, so absent elements stay null
 * after reading.
 */
namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVAirConnectingDiameterDTO:ParameterDTO
    {
        [System.Xml.Serialization.XmlElement("D")]
        public string D{get;set;}
        [System.Xml.Serialization.XmlElement("DGD")]
        public string DGD{get;set;}
        [System.Xml.Serialization.XmlElement("PZ")]
        public string PZ { get; set; }
    }
}
