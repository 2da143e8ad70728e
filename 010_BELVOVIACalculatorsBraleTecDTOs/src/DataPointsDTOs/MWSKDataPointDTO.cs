/*
 * Maps a data point as a root "DataPoint" element; compared with MAKSDataPointDTO it adds Model,
 * Aero and Paint, and all children use the property names.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class MWSKDataPointDTO : DataPointDTO 
    {
        [XmlElement]
        public string Kind { get; set; }

        [XmlElement]
        public string Model { get; set; }

        /// <summary>
        /// Each integer left out of the XML stays 0; text that is not an integer makes
        /// deserialization throw.
        /// </summary>
        [XmlElement]
        public int B { get; set; }
        [XmlElement]
        public int H { get; set; }
        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int K { get; set; }
        [XmlElement]
        public int Ka { get; set; }
        [XmlElement]
        public int S { get; set; }
        [XmlElement]
        public string Aero { get; set; }
        [XmlElement]
        public string Material { get; set; }
        [XmlElement]
        public string Paint { get; set; }
        [XmlElement]
        public string Profile { get; set; }

    }
}
