/*
 * Carries the same fields as IBQDataPointDTO under the same "DataPoint" root name, so only the
 * type passed to XmlSerializer tells them apart.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs {
    [Serializable]
    [XmlRoot("DataPoint")]
    public class IBRDataPointDTO : DataPointDTO {

        /// <summary>
        /// An absent L or H element leaves 0; non-integer text makes deserialization throw.
        /// </summary>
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
        [XmlElement]
        public string Accesory { get; set; }    
    }
}
