/*
 * Maps one data point to XML; as a serialization root it is a "DataPoint" element, a name every
 * data point class here shares, so the caller must pick the type.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class IBQDataPointDTO : DataPointDTO {

        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        [XmlElement]
        public double Vk { get; set; }
        [XmlElement]
        public string OpenDamper { get; set; }
        [XmlElement]
        public string CeilingInfluence { get; set; }
        [XmlElement]
        public string Blades { get; set; }
        [XmlElement]
        public string AirJet { get; set; }
        [XmlElement]
        public string Temperature { get; set; }
        /// <summary>
        /// The element name is "Accesory", spelled exactly as the property.
        /// </summary>
        [XmlElement]
        public string Accesory { get; set; }    
    }
}
