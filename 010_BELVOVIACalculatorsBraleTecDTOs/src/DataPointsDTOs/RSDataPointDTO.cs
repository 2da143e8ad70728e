/*
 * Maps a data point as a root "DataPoint" element with Kind, Model, four integers and three text
 * fields, each named like its property.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class RSDataPointDTO : DataPointDTO 
    {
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
        /// The element must be spelled "Ductconnection", with a lower-case c, for the value to be
        /// read.
        /// </summary>
        [XmlElement]
        public string Ductconnection { get; set; }
    }
}
