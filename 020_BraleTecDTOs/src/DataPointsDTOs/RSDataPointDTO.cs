/*
 * Adds kind, dimension, material, paint and duct connection fields to the common data point,
 * serialized under root element DataPoint.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable()]
    [XmlRoot("DataPoint")]
    public class RSDataPointDTO : DataPointDTO
    {
        /// <summary>
        /// Kind is its own element, separate from the inherited Type; equality, hashing and
        /// ToString look only at Type.
        /// </summary>
        [XmlElement]
        public string Kind { get; set; }

        [XmlElement]
        public string Model { get; set; }

        [XmlElement]
        public int L { get; set; }

        [XmlElement]
        public int D { get; set; }

        [XmlElement]
        public int K { get; set; }

        [XmlElement]
        public int P { get; set; }

        [XmlElement]
        public string Material { get; set; }

        [XmlElement]
        public string Paint { get; set; }

        /// <summary>
        /// The element name keeps this exact spelling, so XML must use Ductconnection.
        /// </summary>
        [XmlElement]
        public string Ductconnection { get; set; }
    }
}
