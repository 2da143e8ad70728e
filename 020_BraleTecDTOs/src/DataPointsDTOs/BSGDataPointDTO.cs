/*
 * Carries one data point as DataPoint XML; when it is read back, any absent element leaves its
 * property at the default: 0 for L and H, 0.0 for Vk and null for the strings.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class BSGDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        [XmlElement]
        public double Vk { get; set; }
        [XmlElement]
        public string Damper { get; set; }
        [XmlElement]
        public string OpenDamper { get; set; }
        [XmlElement]
        public string CeilingInfluence { get; set; }
        [XmlElement]
        public string Material { get; set; }
        [XmlElement]
        public string Accesory { get; set; }
    }
}
