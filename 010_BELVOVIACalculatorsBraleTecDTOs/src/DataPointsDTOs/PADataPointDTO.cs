/*
 * Maps a data point as a root "DataPoint" element carrying size, Vk and four text options, named
 * like the properties.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs 
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class PADataPointDTO : DataPointDTO 
    {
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
        /// <summary>
        /// The element name is "Accesory", spelled exactly as the property.
        /// </summary>
        [XmlElement]
        public string Accesory { get; set; }
    }
}
