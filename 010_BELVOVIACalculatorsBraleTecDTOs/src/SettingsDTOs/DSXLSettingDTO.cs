/*
 * Writes the outcome list to XML as two parallel semicolon-separated strings, one of airflows and
 * one of sound levels, in list order.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class DSXLSettingDTO : SettingDTO<DSXLOutcomeDTO>
    {
        /// <summary>
        /// The value is derived on each get, and the setter ignores anything assigned during
        /// deserialization.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
