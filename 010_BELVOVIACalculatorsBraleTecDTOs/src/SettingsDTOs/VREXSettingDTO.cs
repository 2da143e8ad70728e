/*
 * Serializes the outcomes' sound level curve as two semicolon-joined strings, one for airflow and
 * one for sound level.
 */
using System.Linq;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable()]
    public class VREXSettingDTO : SettingDTO<VREXOutcomeDTO>
    {
        [XmlElement()]
        public string soundLevelCurveX
        {
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            }
            set
            {
                //empty
            }
        }
        [XmlElement()]
        public string soundLevelCurveY
        {
            get
            {
                // SoundLevel values 40 and 42 become "40;42", matching the airflow string position
                // by position.
                return string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            }
            set
            {
                //empty
            }
        }
    }
}
