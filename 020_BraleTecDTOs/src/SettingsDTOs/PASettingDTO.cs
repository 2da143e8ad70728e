/*
 * Adds a sound-level curve to the base setting: X joins each outcome's AirFlow and Y its
 * SoundLevel with semicolons, so both strings follow OutComes order.
 */
using BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class PASettingDTO : SettingDTO<PAOutcomeDTO>
    {
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }
        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
