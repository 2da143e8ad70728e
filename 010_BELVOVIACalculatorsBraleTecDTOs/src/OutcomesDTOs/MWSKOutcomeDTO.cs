/*
 * Holds sixteen integers under a Value root, eight SoundLevel and eight attenuation, with matching
 * suffixes from 63 up to 8000. A missing element leaves its property at 0, and non-integer text
 * makes deserialization fail.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class MWSKOutcomeDTO : OutcomeDTO
    {
        [XmlElement]
        public int SoundLevel63 { get; set; }
        [XmlElement]
        public int SoundLevel125 { get; set; }
        [XmlElement]
        public int SoundLevel250 { get; set; }
        [XmlElement]
        public int SoundLevel500 { get; set; }
        [XmlElement]
        public int SoundLevel1000 { get; set; }
        [XmlElement]
        public int SoundLevel2000 { get; set; }
        [XmlElement]
        public int SoundLevel4000 { get; set; }
        [XmlElement]
        public int SoundLevel8000 { get; set; }

        /// <summary>
        /// These element names are lowercase because they come straight from the property names, so
        /// XML producers must match that casing exactly.
        /// </summary>
        [XmlElement]
        public int attenuation63 { get; set; }
        [XmlElement]
        public int attenuation125 { get; set; }
        [XmlElement]
        public int attenuation250 { get; set; }
        [XmlElement]
        public int attenuation500 { get; set; }
        [XmlElement]
        public int attenuation1000 { get; set; }
        [XmlElement]
        public int attenuation2000 { get; set; }
        [XmlElement]
        public int attenuation4000 { get; set; }
        [XmlElement]
        public int attenuation8000 { get; set; }
    }
}
