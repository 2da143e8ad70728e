/*
 * Serializes the outcome curve as parallel semicolon-separated strings of AirFlow and SoundLevel,
 * each recomputed from OutComes on every read.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable]
    public class DSCSettingDTO : SettingDTO<DSCOutcomeDTO>
    {
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        /// <summary>
        /// The setter discards input, so deserialized XML never changes OutComes.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
