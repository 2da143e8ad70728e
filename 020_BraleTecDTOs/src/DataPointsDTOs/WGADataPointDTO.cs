/*
 * Adds nozzle position, dimension, damper, ceiling influence, temperature, air jet and accessory
 * fields to the common data point, serialized under root element DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class WGADataPointDTO : DataPointDTO
    {
        [XmlElement]
        public string NozzlePosition { get; set; }

        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int H { get; set; }

        /// <summary>
        /// XmlSerializer writes and reads doubles with invariant culture, so the decimal separator
        /// in the XML is a period.
        /// </summary>
        [XmlElement]
        public double Vk { get; set; }

        [XmlElement]
        public string Damper { get; set; }

        [XmlElement]
        public string OpenDamper { get; set; }

        [XmlElement]
        public string CeilingInfluence { get; set; }

        /// <summary>
        /// Temperature is kept as free text, not as a number.
        /// </summary>
        [XmlElement]
        public string Temperature { get; set; }

        [XmlElement]
        public string AirJet { get; set; }

        [XmlElement]
        public string Accesory { get; set; }
    }
}
