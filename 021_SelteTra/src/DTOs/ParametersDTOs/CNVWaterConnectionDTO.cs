/*
 * Holds DI and DO as strings, shaped like CNVAWaterConnectionDTO but a distinct type.
 */
using System.Xml.Serialization;

namespace SelteTra.DTOs.ParametersDTOs
{
    public class CNVWaterConnectionDTO : ParameterDTO
    {
        [XmlElement("DI")]
        public string DI { get; set; }
        [XmlElement("DO")]
        public string DO { get; set; }
    }
}
