/*
 * Adds air jet, volume regulation and throw angle fields to the common data point, serialized
 * under root element DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class PUSHDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string AirJet { get; set; }

        [XmlElement]
        public string AirVolumeRegulation { get; set; }

        [XmlElement]
        public string AirThrowAngle { get; set; }
    }
}
