/*
 * Adds disc, reduction and open damper fields to the common data point, serialized under root
 * element DataPoint with property-named elements.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class WDADataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Disc { get; set; }

        [XmlElement]
        public string Reduction { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }
    }
}
