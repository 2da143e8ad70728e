/*
 * Maps a data point as a root "DataPoint" element; on writing, XmlSerializer emits the children in
 * declaration order, so NW and OpenDamper come before Vk.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class KGRRDataPointDTO : DataPointDTO {

        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        /// <summary>
        /// An absent NW element leaves 0, like L and H.
        /// </summary>
        [XmlElement]
        public int NW { get; set; }
        [XmlElement]
        public string OpenDamper { get; set; }
        [XmlElement]
        public double Vk { get; set; }
        [XmlElement]
        public string Blades { get; set; }
        [XmlElement]
        public string CeilingInfluence { get; set; }
        [XmlElement]
        public string Temperature { get; set; }
        [XmlElement]
        public string AirJet { get; set; }

    }
}
