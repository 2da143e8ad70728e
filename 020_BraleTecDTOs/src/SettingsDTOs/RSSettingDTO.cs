/*
 * Builds the XML view of a setting whose outcomes carry per-frequency data. On top of the base
 * pressure curve it writes a sound-level curve and an attenuation curve, each with an AirFlow X
 * string and a Y list of eight entries for 63 to 8000 Hz. Every value is recomputed from OutComes
 * on each get. The empty setters let XmlSerializer include the properties while ignoring anything
 * read back, so OutComes must be filled before serializing.
 */
using BraleTec.DTOs.SettingsDTOs.FrDTOs;
using BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Xml;
using System.Xml.Serialization;

namespace BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class RSSettingDTO : SettingDTO<RSOutcomeDTO>
    {
        [XmlElement]
        public string soundLevelCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        /// <summary>
        /// Each entry pairs a frequencyHz label with that frequency's values, and the attribute
        /// makes every entry its own soundLevelCurveY element with no wrapper. Example: two
        /// outcomes with SoundLevel63 of 40 and 42 give frequencyHz "63" and value "40;42".
        /// </summary>
        [XmlElement("soundLevelCurveY")]
        public List<SettingsFrCurveYDTOs> SoundsLevels { get => new List<SettingsFrCurveYDTOs>()
        {
            new SettingsFrCurveYDTOs(){frequencyHz = "63",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel63.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "125",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel125.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "250",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel250.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "500",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel500.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "1000",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel1000.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "2000",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel2000.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "4000",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel4000.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "8000",value = string.Join(";", OutComes.Select(oc => oc.SoundLevel8000.ToString()))},
        };set { } }

        /// <summary>
        /// Same AirFlow string as soundLevelCurveX, written again so the attenuation curve has its
        /// own X element.
        /// </summary>
        [XmlElement]
        public string attenuationCurveX { get => string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); set { } }

        /// <summary>
        /// Built like SoundsLevels but from the attenuation fields; each get returns a fresh list,
        /// so adding to it changes nothing stored.
        /// </summary>
        [XmlElement("attenuationCurveY")]
        public List<SettingsFrCurveYDTOs> attenuations
        {
            get => new List<SettingsFrCurveYDTOs>()
        {
            new SettingsFrCurveYDTOs(){frequencyHz = "63",value = string.Join(";", OutComes.Select(oc => oc.attenuation63.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "125",value = string.Join(";", OutComes.Select(oc => oc.attenuation125.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "250",value = string.Join(";", OutComes.Select(oc => oc.attenuation250.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "500",value = string.Join(";", OutComes.Select(oc => oc.attenuation500.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "1000",value = string.Join(";", OutComes.Select(oc => oc.attenuation1000.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "2000",value = string.Join(";", OutComes.Select(oc => oc.attenuation2000.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "4000",value = string.Join(";", OutComes.Select(oc => oc.attenuation4000.ToString()))},
            new SettingsFrCurveYDTOs(){frequencyHz = "8000",value = string.Join(";", OutComes.Select(oc => oc.attenuation8000.ToString()))},
        };set { }
        }



    }
}
