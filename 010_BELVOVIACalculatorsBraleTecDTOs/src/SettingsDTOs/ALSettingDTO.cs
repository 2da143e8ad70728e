/*
 * Adds a sound level curve to the inherited pressure curve. XmlSerializer writes both curves as
 * semicolon-joined strings built from the same outcome list.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [System.Serializable()]
    public class ALSettingDTO : SettingDTO<ALOutcomeDTO>
    {
        [XmlElement()]
        public string soundLevelCurveX
        {
            get
            {
                // Outcomes with AirFlow 10 and 20 give "10;20", and an empty list gives "".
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
                return string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
            }
            set
            {
                //empty
            }
        }
    }
}
