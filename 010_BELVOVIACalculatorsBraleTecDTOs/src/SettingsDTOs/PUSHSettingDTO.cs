/*
 * Derives two parallel XML strings from OutComes, airflows and sound levels, joined by semicolons
 * in list order.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable]
    public class PUSHSettingDTO : SettingDTO<PUSHOutcomeDTO>
    {
        /// <summary>
        /// The empty setter lets XmlSerializer emit this value while ignoring it on read.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
