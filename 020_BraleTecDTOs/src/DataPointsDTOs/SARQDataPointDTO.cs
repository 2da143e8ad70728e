/*
 * Adds a single integer field to the common data point, serialized under root element DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class SARQDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int NW { get; set; }
    }
}
