/*
 * Serializes as a Value element carrying one integer SoundLevel child, extending OutcomeDTO.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class LKOutcomeDTO : OutcomeDTO
    {
        [XmlElement]
        public int SoundLevel { get; set; }
    }
}
