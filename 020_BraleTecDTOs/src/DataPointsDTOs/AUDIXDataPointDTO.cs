/*
 * Carries one data point for XmlSerializer under a DataPoint root, the same root name the other
 * data point types use, so a reader must be built for this concrete type to get it back.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class AUDIXDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        [XmlElement]
        public string AirClass { get; set; }
        [XmlElement]
        public string OpenDamper { get; set; }
        [XmlElement]
        public string Diffuser { get; set; }
        [XmlElement]
        public string Accesory { get; set; }
        [XmlElement]
        public string AccesoryText { get; set; }
    }
}
