using System;
using System.Linq;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class AUDIXSettingDTO : SettingDTO<AUDIXOutcomeDTO>
    {
        /// <summary>
        /// X and Y hold the same number of entries in the same order, so entry i of each forms one
        /// curve point.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // ToString follows the current culture, so the number format depends on the thread
            // running the serializer.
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
