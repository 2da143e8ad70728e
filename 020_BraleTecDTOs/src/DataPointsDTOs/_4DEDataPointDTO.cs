/*
 * Carries one data point as DataPoint XML; compared with the _4DF variant it adds AirJet and SSK
 * between OpenDamper and Accesory in element order.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class _4DEDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }
        [XmlElement]
        public string OpenDamper { get; set; }
        [XmlElement]
        public string AirJet { get; set; }
        [XmlElement]
        public string SSK { get; set; }
        [XmlElement]
        public string Accesory { get; set; }
    }
}
