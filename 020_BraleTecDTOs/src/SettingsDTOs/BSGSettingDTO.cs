using System;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class BSGSettingDTO : SettingDTO<BSGOutcomeDTO>
    {
        /// <summary>
        /// An empty outcome list serializes both curve elements as empty elements.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // Using ";" inside a value would break the split on the reading side.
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
