using System;
using System.Linq;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class BSKRPRSettingDTO : SettingDTO<BSKRPROutcomeDTO>
    {
        /// <summary>
        /// Computed from OutComes; deserializing this element leaves the object unchanged.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // Decimal separators come from the current culture, so a comma-decimal culture still
            // uses ";" between entries.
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
