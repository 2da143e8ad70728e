/*
 * Outcome under a Value root with one int SoundLevel element; if the element is absent, the value
 * stays 0.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class KGRROutcomeDTO : OutcomeDTO
    {
        [XmlElement]
        public int SoundLevel { get; set; }
    }
}
