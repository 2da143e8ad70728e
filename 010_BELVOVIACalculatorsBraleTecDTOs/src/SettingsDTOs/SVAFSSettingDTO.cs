/*
 * Writes SVAFS outcomes as a paired X/Y curve of AirFlow and SoundLevel text, where entry i of
 * each string is outcome i. The empty setters drop incoming values.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class SVAFSSettingDTO : SettingDTO<SVAFSOutcomeDTO>
    {
        [XmlElement]
        public string soundLevelCurveX
        {
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            }
            set { }
        }

        [XmlElement]
        public string soundLevelCurveY
        {
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            }
            set { }
        }
    }
}
