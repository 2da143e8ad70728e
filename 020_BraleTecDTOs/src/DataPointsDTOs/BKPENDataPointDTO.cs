/*
 * Carries one data point as DataPoint XML with the same B, H and ASG members as the BKAEN variant,
 * but without L.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class BKPENDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int B { get; set; }
        [XmlElement]
        public int H { get; set; }
        [XmlElement]
        public string ASG { get; set; }
    }
}
