/*
 * Writes each outcome's AirFlow and SoundLevel into two semicolon-separated XML elements whose
 * entries align by position.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class TVOSettingDTO : SettingDTO<TVOOutcomeDTO>
    {
        /// <summary>
        /// XmlSerializer only emits read-write properties, so the setter is empty and incoming
        /// values are discarded.
        /// </summary>
        [XmlElement] 
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }
        [XmlElement] 
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
