/*
 * Carries sixteen integer results under a Value root: SoundLevel and attenuation, each with
 * suffixes 63, 125, 250, 500, 1000, 2000, 4000 and 8000. Each value maps to an element named
 * exactly like its property.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class MAKSOutcomeDTO : OutcomeDTO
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
        /// The attenuation properties start with a lowercase letter, and XML names are
        /// case-sensitive. An element spelled Attenuation63 would not bind, and the property would
        /// stay 0.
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
