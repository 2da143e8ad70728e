/*
 * Adds damper, ceiling, jet, heat and accessory fields to the common data point, serialized under
 * root element DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class DQJDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string CeilingInfluence { get; set; }

        [XmlElement]
        public string AirJet { get; set; }

        /// <summary>
        /// Read as an XML boolean, so the element text must be true, false, 1 or 0.
        /// </summary>
        [XmlElement]
        public Boolean Heat { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }
}
