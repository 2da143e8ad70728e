/*
 * Maps a data point as a root "DataPoint" element; NozzlePosition is declared first, so
 * XmlSerializer writes it before L and H.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class WGADataPointDTO : DataPointDTO 
    {
        [XmlElement]
        public string NozzlePosition { get; set; }
        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        [XmlElement]
        public double Vk { get; set; }
        /// <summary>
        /// Damper and OpenDamper are separate elements, each read as its own text value.
        /// </summary>
        [XmlElement]
        public string Damper { get; set; }
        [XmlElement]
        public string OpenDamper { get; set; }
        [XmlElement]
        public string CeilingInfluence { get; set; }
        [XmlElement]
        public string Temperature { get; set; }
        [XmlElement]
        public string AirJet { get; set; }
        /// <summary>
        /// Spelled "Accesory" in the XML.
        /// </summary>
        [XmlElement]
        public string Accesory { get; set; }
    }
}
