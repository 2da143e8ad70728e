/*
 * Adds diffuser count and dimension fields to the common data point, serialized under root element
 * DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class SARPDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }

        /// <summary>
        /// An int element, so a missing element deserializes as 0.
        /// </summary>
        [XmlElement]
        public int Difusers { get; set; }

        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int B { get; set; }
    }
}
