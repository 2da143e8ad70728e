using System;
using System.Linq;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class BDASettingDTO : SettingDTO<BDAOutcomeDTO>
    {
        /// <summary>
        /// XmlSerializer writes a property only if it has a public getter and setter, which is why
        /// the empty setter exists.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // Values are joined with ";", for example "100;200;300" for airflows 100, 200 and 300.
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
