/*
 * Presents an MWSK setting's outcomes to XmlSerializer as an airflow axis with two families of
 * per-band curves: sound level and attenuation. Every getter enumerates OutComes afresh and joins
 * one value per outcome with ";", keeping all series aligned with the shared airflow order. The
 * setters are empty, so the type only round-trips outward: reading the XML back leaves OutComes
 * untouched.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;
using BraleTec.DTOs.OutcomesDTOs;
using BraleTec.DTOs.SettingsDTOs.FrDTOs;

namespace BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class MWSKSettingDTO : SettingDTO<MWSKOutcomeDTO>
    {
        #region Leistungsfunktionen Anlagenelement

        /// <summary>
        /// X values for the sound-level curve. For outcomes with AirFlow printing as 80, 160 and
        /// 320, the element text is "80;160;320".
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            get { return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); }
            set { }
        }

        /// <summary>
        /// Listed under one element name, the eight band entries are written as repeated
        /// soundLevelCurveY siblings rather than inside a container.
        /// </summary>
        [XmlElement(ElementName = "soundLevelCurveY")]
        public List<SettingsFrCurveYDTOs> SoundsLevels
        {
            get
            {
                // Each band's value string has exactly as many ";"-separated parts as OutComes has
                // items. For example, three outcomes give three SoundLevel63 values in the "63"
                // entry.
                return new List<SettingsFrCurveYDTOs>()
                {
                    new SettingsFrCurveYDTOs() {frequencyHz = "63", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel63.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "125", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel125.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "250", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel250.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "500", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel500.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "1000", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel1000.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "2000", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel2000.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "4000", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel4000.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "8000", value = string.Join(";", OutComes.Select(oc => oc.SoundLevel8000.ToString()))}
                };
            }
            // Ignores the assigned list. A fresh list is built by the getter each time.
            set { }
        }

        #endregion

        #region attenation curve - Schalldaempfung

        /// <summary>
        /// Duplicates soundLevelCurveX so that the attenuation curve has its own X element in the
        /// output.
        /// </summary>
        [XmlElement]
        public string attenuationCurveX
        {
            get { return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); }
            set { }
        }

        [XmlElement(ElementName = "attenuationCurveY")]
        public List<SettingsFrCurveYDTOs> attenuations
        {
            get
            {
                // One entry per band, 63 through 8000 Hz, with the frequency stored as text and
                // the attenuation values joined in outcome order.
                return new List<SettingsFrCurveYDTOs>()
                {
                    new SettingsFrCurveYDTOs() {frequencyHz = "63", value = string.Join(";", OutComes.Select(oc => oc.attenuation63.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "125", value = string.Join(";", OutComes.Select(oc => oc.attenuation125.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "250", value = string.Join(";", OutComes.Select(oc => oc.attenuation250.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "500", value = string.Join(";", OutComes.Select(oc => oc.attenuation500.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "1000", value = string.Join(";", OutComes.Select(oc => oc.attenuation1000.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "2000", value = string.Join(";", OutComes.Select(oc => oc.attenuation2000.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "4000", value = string.Join(";", OutComes.Select(oc => oc.attenuation4000.ToString()))},
                    new SettingsFrCurveYDTOs() {frequencyHz = "8000", value = string.Join(";", OutComes.Select(oc => oc.attenuation8000.ToString()))}
                };
            }
            // Discards deserialized attenuation data, as the other setters in this type do.
            set { }
        }

        #endregion
    }
}
