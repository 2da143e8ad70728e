/*
 * Outcome rooted at Value with a single integer SoundLevel element named after the property.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class PAOutcomeDTO : OutcomeDTO
    {
        [XmlElement]
        public int SoundLevel { get; set; }
    }
}
