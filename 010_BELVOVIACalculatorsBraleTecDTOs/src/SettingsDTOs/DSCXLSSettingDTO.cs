/*
 * Flattens OutComes into an X string of airflow values and a Y string of sound levels, both joined
 * with semicolons in matching order.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable]
    public class DSCXLSSettingDTO : SettingDTO<DSCXLSOutcomeDTO>
    {
        /// <summary>
        /// XmlSerializer only writes public properties that have a setter, hence the empty one
        /// here.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        [XmlElement]
        public string soundLevelCurveY { get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); set { } }
    }
}
