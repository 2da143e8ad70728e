using System;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class ALSettingDTO : SettingDTO<ALOutcomeDTO>
    {
        /// <summary>
        /// Built fresh from OutComes on every read, so it always matches the current outcome list.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // An empty OutComes list gives an empty string, and a null list makes Select throw.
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
