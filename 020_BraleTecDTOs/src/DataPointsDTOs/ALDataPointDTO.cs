/*
 * Carries one data point as properties that XmlSerializer writes as child elements under a
 * DataPoint root; int values are always written, and null strings are left out.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
{
    [Serializable]
    [XmlRoot("DataPoint")]
    public class ALDataPointDTO : DataPointDTO
    {
        [XmlElement]
        public int L { get; set; }
        [XmlElement]
        public int H { get; set; }
        /// <summary>
        /// XmlSerializer formats this with XmlConvert, so the text does not depend on the machine's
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
