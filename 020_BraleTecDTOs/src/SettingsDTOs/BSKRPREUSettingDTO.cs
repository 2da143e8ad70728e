using System;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class BSKRPREUSettingDTO : SettingDTO<BSKRPREUOutcomeDTO>
    {
        /// <summary>
        /// X is airflow and Y is sound level, taken from the same outcome for each index.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // Two outcomes with airflow 50 and 80 give "50;80".
            get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }

        [XmlElement]
        public string soundLevelCurveY
        {
            get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }
    }
}
