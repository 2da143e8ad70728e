/*
 * Adds motor, mode, duct connection, damper and material fields to the common data point,
 * serialized under root element DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class VARSDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        [XmlElement]
        public string Motor { get; set; }

        [XmlElement]
        public string MotorText { get; set; }

        [XmlElement]
        public string Mode { get; set; }

        [XmlElement]
        public string Ductconnection { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string DS { get; set; }

        [XmlElement]
        public string Material { get; set; }

        /// <summary>
        /// Read as an XML boolean, so the element text must be true, false, 1 or 0.
        /// </summary>
        [XmlElement]
        public Boolean Variabel { get; set; }
    }
}
