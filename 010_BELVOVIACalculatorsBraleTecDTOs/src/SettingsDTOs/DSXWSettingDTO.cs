/*
 * Serializes the outcome curve as two semicolon-joined lists, airflow for X and sound level for Y,
 * paired entry by entry.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable]
    public class DSXWSettingDTO : SettingDTO<DSXWOutcomeDTO>
    {
        /// <summary>
        /// The empty setter keeps this computed value in XmlSerializer output and makes reading it
        /// back a no-op.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
