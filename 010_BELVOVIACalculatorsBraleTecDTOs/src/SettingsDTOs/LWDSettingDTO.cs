/*
 * Builds X and Y curve strings for XML from OutComes, joining airflows and sound levels with
 * semicolons so the nth values pair up.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable]
    public class LWDSettingDTO : SettingDTO<LWDOutcomeDTO>
    {
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        /// <summary>
        /// Deserializing this element has no effect, since the setter discards its input.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
