using System;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class COMBIDQJSettingDTO : SettingDTO<COMBIDQJOutcomeDTO>
    {
        /// <summary>
        /// Paired with the Y curve by index, so both must be built from the same sequence.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }

        /// <summary>
        /// Sound levels appear in OutComes order, for example "42;45;51".
        /// </summary>
        [XmlElement]
        public string soundLevelCurveY
        {
            get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }
    }
}
