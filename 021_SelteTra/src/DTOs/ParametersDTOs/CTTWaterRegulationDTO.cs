/*
 * Holds DWN, DW and LW as strings; DW uses the same element name as CTTWaterConnectionDiameterDTO.
 */
using System.Xml.Serialization;

namespace SelteTra.DTOs.ParametersDTOs
{
    public class CTTWaterRegulationDTO:ParameterDTO
    {
        [XmlElement("DWN")]
        public string DWN { get; set; }
        [XmlElement("DW")]
        public string DW { get; set; }
        [XmlElement("LW")]
        public string LW { get; set; }
    }
}
