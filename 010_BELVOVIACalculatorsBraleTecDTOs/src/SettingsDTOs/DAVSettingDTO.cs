using System;
using System.Linq;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{

    [Serializable]
    public class DAVSettingDTO : SettingDTO<DAVOutcomeDTO>
    {
        /// <summary>
        /// The element name is the property name, so renaming the property changes the XML.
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
            // Entry count always equals the count of the X curve for the same OutComes.
            get => string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            set { } //nur notwendig für Treiber-Bibi, darf aber nie genutzt werden
        }
    }
}
