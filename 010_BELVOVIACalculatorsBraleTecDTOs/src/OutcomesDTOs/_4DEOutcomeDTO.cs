/*
 * Serializes under a "Value" root, adding an integer SoundLevel to the inherited AirFlow and
 * PressureLoss.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class _4DEOutcomeDTO : OutcomeDTO
    {
        [XmlElement]
        public int SoundLevel { get; set; }

    }
}
