/*
 * Holds one string element, DW, beside the inherited TYP.
 */
using System.Xml.Serialization;

namespace SelteTra.DTOs.ParametersDTOs
{
    public class CTTWaterConnectionDiameterDTO:ParameterDTO
    {
        [XmlElement("DW")]
        public string DW { get; set; }
    }
}
