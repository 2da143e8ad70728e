/*
 * Adds motor, duct connection, damper and material fields to the common data point, serialized
 * under root element DataPoint with property-named elements.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class VMPRDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }
    }
}
