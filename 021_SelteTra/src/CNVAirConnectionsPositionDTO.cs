/*
 * Holds the PX element as text, beside the inherited TYP element.
 */
using System.Xml.Serialization;  namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVAirConnectionsPositionDTO:ParameterDTO
    { 
        [XmlElement("PX")]
        public string PX { get; set; } 
    }
}
