/*
 * Maps a data point as a root "DataPoint" element whose child elements are named exactly like the
 * properties, including Proyeccion and Accesory as spelled.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class KGDataPointDTO : DataPointDTO {

        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        /// <summary>
        /// Vk is parsed as an XML double, so it needs a dot decimal separator whatever the machine
        /// culture.
        /// </summary>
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
        [XmlElement]
        public string Proyeccion { get; set; }
        [XmlElement]
        public string Accesory { get; set; }
    }
}
