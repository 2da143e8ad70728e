/*
 * Holds the P element as text, beside the inherited TYP element.
 */
using System.Xml.Serialization; namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVAUnitPositionDTO:ParameterDTO
    {
        [XmlElement("P")]
        public string P { get; set; }
    }
}
