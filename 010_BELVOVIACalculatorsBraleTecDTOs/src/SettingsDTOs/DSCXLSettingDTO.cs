/*
 * Builds the two XML curve strings from OutComes: airflow values for X, sound levels for Y, joined
 * by semicolons, positions matching.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable]
    public class DSCXLSettingDTO : SettingDTO<DSCXLOutcomeDTO>
    {
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        /// <summary>
        /// Three outcomes yield three Y entries, matching the three X entries one to one.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
