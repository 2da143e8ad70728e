/*
 * Adds an integer SoundLevel to the base outcome; if its element is missing from the XML, the
 * value stays 0.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    [Serializable]
    [XmlRoot("Value")]
    public class COMBIDQJOutcomeDTO : OutcomeDTO
    {
        [XmlElement]
        public int SoundLevel { get; set; }

    }
}
