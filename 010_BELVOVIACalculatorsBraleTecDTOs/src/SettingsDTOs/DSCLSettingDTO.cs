/*
 * Turns OutComes into two semicolon-joined XML strings, airflow values and sound levels, kept in
 * the same order so entries pair by position.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class DSCLSettingDTO : SettingDTO<DSCLOutcomeDTO>
    {
        /// <summary>
        /// The empty setter lets XmlSerializer write this value, and whatever is read back is
        /// dropped.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
