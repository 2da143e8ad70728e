using System;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class COMBIPILSettingDTO : SettingDTO<COMBIPILOutcomeDTO>
    {
        /// <summary>
        /// Recomputed on every access, with nothing cached between the X and Y reads.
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
            // Throws if OutComes is null, because Select rejects a null source.
            get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }
    }
}
