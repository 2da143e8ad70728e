/*
 * Turns the inherited OutComes list into curve data: air flows form a semicolon-joined X axis, and
 * sound levels and attenuations each form eight Y series, one per frequency from 63 to 8000 Hz.
 * Each property is rebuilt from OutComes on every read and each setter discards its input, so
 * deserializing stores none of these values. Position i in every joined string refers to the same
 * outcome.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class RSSettingDTO : SettingDTO<RSOutcomeDTO>
    {
        /// <summary>
        /// Joins each outcome's AirFlow text with semicolons in list order; for example, air flows
        /// 100 and 250 give "100;250". An empty list gives an empty string, and a null OutComes
        /// makes Select throw.
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            }
            // The empty setter is what lets XmlSerializer, which writes only public read/write
            // properties, include this computed value.
            set { }
        }

        /// <summary>
        /// Because XmlElement sits on the list itself, the list is written as one soundLevelCurveY
        /// element per band, with no wrapper element.
        /// </summary>
        [XmlElement("soundLevelCurveY")]
        public List<SettingsFrCurveYDTOs> SoundsLevels
        {
            get
            {
                // A new list is built on every read, so anything added to the returned list is
                // lost.
                var values = new List<SettingsFrCurveYDTOs>
                {
                    new SettingsFrCurveYDTOs(){ frequencyHz="63", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel63.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="125", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel125.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="250", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel250.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="500", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel500.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="1000", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel1000.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="2000", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel2000.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="4000", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel4000.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="8000", value=string.Join(";",OutComes.Select(oc => oc.SoundLevel8000.ToString()))},
                };
                return values;
            }
            set { }
        }

        /// <summary>
        /// Gives the same text as soundLevelCurveX, so both curves share one X axis.
        /// </summary>
        [XmlElement]
        public string attenuationCurveX
        {
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            }
            set { }
        }

        [XmlElement("attenuationCurveY")]
        public List<SettingsFrCurveYDTOs> attenuations
        {
            get
            {
                // Pairs each frequency with that band's attenuation across all outcomes; for
                // example, two outcomes with attenuation63 of 5 and 7 give frequencyHz "63" with
                // value "5;7".
                var values = new List<SettingsFrCurveYDTOs>
                {
                    new SettingsFrCurveYDTOs(){ frequencyHz="63", value=string.Join(";",OutComes.Select(oc => oc.attenuation63.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="125", value=string.Join(";",OutComes.Select(oc => oc.attenuation125.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="250", value=string.Join(";",OutComes.Select(oc => oc.attenuation250.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="500", value=string.Join(";",OutComes.Select(oc => oc.attenuation500.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="1000", value=string.Join(";",OutComes.Select(oc => oc.attenuation1000.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="2000", value=string.Join(";",OutComes.Select(oc => oc.attenuation2000.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="4000", value=string.Join(";",OutComes.Select(oc => oc.attenuation4000.ToString()))},
                    new SettingsFrCurveYDTOs(){ frequencyHz="8000", value=string.Join(";",OutComes.Select(oc => oc.attenuation8000.ToString()))},
                };
                return values;
            }
            set { }
        }
    }
}
