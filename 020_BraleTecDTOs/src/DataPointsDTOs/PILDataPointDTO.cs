/*
 * Adds damper and accessory fields to the common data point, serialized under root element
 * DataPoint with property-named elements.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class PILDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }
}
