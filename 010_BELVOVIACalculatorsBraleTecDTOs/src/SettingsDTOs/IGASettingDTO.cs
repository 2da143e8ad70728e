/*
 * Exposes OutComes to XML as two derived curve strings, airflows and sound levels, each joined
 * with semicolons in the same order.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class IGASettingDTO : SettingDTO<IGAOutcomeDTO>
    {
        /// <summary>
        /// Assigned values are ignored; the getter always rebuilds the string from OutComes.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
