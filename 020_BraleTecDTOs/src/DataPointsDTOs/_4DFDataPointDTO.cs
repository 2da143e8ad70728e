/*
 * Carries one data point as DataPoint XML, which XmlSerializer writes as NW, then OpenDamper and
 * Accesory when they are set.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class _4DFDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }
        [XmlElement]
        public string OpenDamper { get; set; }
        [XmlElement]
        public string Accesory { get; set; }
    }
}
