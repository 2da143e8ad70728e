/*
 * Maps a data point as a root "DataPoint" element with Kind, six integer sizes and two text
 * fields, each a child element named like its property.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class MAKSDataPointDTO : DataPointDTO 
    {
        /// <summary>
        /// Kind is plain text; an absent element leaves it null.
        /// </summary>
        [XmlElement]
        public string Kind { get; set; }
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
        public string Material { get; set; }
        [XmlElement]
        public string Profile { get; set; }
          

    }
}
