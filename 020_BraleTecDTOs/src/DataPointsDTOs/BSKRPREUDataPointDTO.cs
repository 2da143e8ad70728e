/*
 * Carries one data point as DataPoint XML; NW and L are always written, even when 0, while ASG,
 * EJECUTA and ACTUADOR are omitted when null.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class BSKRPREUDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }
        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public string ASG { get; set; }
        [XmlElement]
        public string EJECUTA { get; set; }
        [XmlElement]
        public string ACTUADOR { get; set; }
    }
}
