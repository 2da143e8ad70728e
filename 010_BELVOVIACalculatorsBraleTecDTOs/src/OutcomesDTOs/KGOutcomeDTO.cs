/*
 * Holds one integer SoundLevel, read from a same-named element under a Value root.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class KGOutcomeDTO : OutcomeDTO
    {
        [XmlElement]
        public int SoundLevel { get; set; }
    }
}
