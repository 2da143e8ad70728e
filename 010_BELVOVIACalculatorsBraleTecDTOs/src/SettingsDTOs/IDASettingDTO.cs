/*
 * Joins the AirFlow and SoundLevel of each outcome into two semicolon-separated XML strings whose
 * positions correspond.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class IDASettingDTO : SettingDTO<IDAOutcomeDTO>
    {
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        /// <summary>
        /// For outcomes at airflow 100 and 200 with levels 30 and 35, X is "100;200" and Y is
        /// "30;35".
        /// </summary>
        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
