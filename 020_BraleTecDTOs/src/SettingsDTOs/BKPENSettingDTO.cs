using System;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class BKPENSettingDTO : SettingDTO<BKPENOutcomeDTO>
    {
        /// <summary>
        /// Entries keep the order of OutComes; sorting by airflow is left to whoever fills that
        /// list.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }

        [XmlElement]
        public string soundLevelCurveY
        {
            // Must enumerate OutComes in the same order as the X curve so that the points stay
            // paired.
            get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }
    }
}
