/*
 * Flattens the outcome list into parallel semicolon-separated airflow and sound level strings for
 * XML, rebuilt on each read.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class IKASettingDTO : SettingDTO<IKAOutcomeDTO>
    {
        /// <summary>
        /// The empty setter is what lets XmlSerializer include this computed property.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
