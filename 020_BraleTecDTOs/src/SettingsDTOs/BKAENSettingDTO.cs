using System;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class BKAENSettingDTO : SettingDTO<BKAENOutcomeDTO>
    {
        /// <summary>
        /// The curve is computed, so reading this XML back does not restore it; the setter ignores
        /// the incoming value.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // Each read enumerates OutComes again, so the list must not change while serialization
            // is running.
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
