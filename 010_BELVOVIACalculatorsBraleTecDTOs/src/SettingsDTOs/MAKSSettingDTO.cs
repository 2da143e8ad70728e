/*
 * Turns the calculated outcomes inherited from SettingDTO into XML curve data: one X string of air
 * flow values and, for sound level and for attenuation, eight Y entries with one value string per
 * frequency. Every getter builds its result from OutComes on each call, so the output always
 * matches the current outcomes and nothing is cached. The setters are empty, so values read back
 * from XML are dropped. Entries keep the order of OutComes, so the n-th value of a Y string
 * belongs to the n-th air flow value in the X string.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    /// <summary>
    /// Klasse für die Ausgabe von MAKS Berechnungswerten
    /// </summary>
    [System.Serializable()]
    public class MAKSSettingDTO : SettingDTO<MAKSOutcomeDTO>
    {
        /// <summary>
        /// Für die Festlegung von Volumenstromwerten der Berechnungsergebnisse
        /// </summary>
        [XmlElement]
        public string soundLevelCurveX
        {
            // The air flow values are joined with ";" in the order of OutComes, for example
            // AirFlow 100 and 250 give "100;250". An empty OutComes gives an empty string, and a
            // null OutComes makes Select throw.
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            }
            // This empty setter makes the property read/write, which XmlSerializer needs before it
            // will write the property. Any value it gets during deserialization is discarded.
            set
            {
            }
        }

        /// <summary>
        /// Pegelwerte als Schwingungsgeschwindigkeit
        /// </summary>
        [XmlElement("soundLevelCurveY")]
        public List<SettingsFrCurveYDTOs> SoundsLevels
        {
            get
            {
                // A new list is built on each call with one entry per frequency, from 63 to 8000
                // Hz, each frequency double the one before. Changing the returned list has no
                // effect on later reads.
                return new List<SettingsFrCurveYDTOs>()
                {
                    new SettingsFrCurveYDTOs { // Frequency 63
                        // Each value string follows the same order as soundLevelCurveX. With two
                        // outcomes whose SoundLevel63 values are 40 and 45, this entry's value is
                        // "40;45", which pairs with "100;250" on the X axis.
                        frequencyHz = "63",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel63.ToString()))
                    },
                    new SettingsFrCurveYDTOs { // Frequency 125
                        frequencyHz = "125",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel125.ToString()))
                    },
                    new SettingsFrCurveYDTOs { // Frequency 250
                        frequencyHz = "250",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel250.ToString()))
                    },
                    new SettingsFrCurveYDTOs { // Frequency 500
                        frequencyHz = "500",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel500.ToString()))
                    },
                    new SettingsFrCurveYDTOs { // Frequency 1000
                        frequencyHz = "1000",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel1000.ToString()))
                    },
                    new SettingsFrCurveYDTOs { // Frequency 2000
                        frequencyHz = "2000",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel2000.ToString()))
                    },
                    new SettingsFrCurveYDTOs { // Frequency 4000
                        frequencyHz = "4000",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel4000.ToString()))
                    },
                    new SettingsFrCurveYDTOs {
                        frequencyHz = "8000",
                        value = string.Join(";", OutComes.Select(oc => oc.SoundLevel8000.ToString()))
                    },
                };
            }
            // This setter is empty for the same reason as the one on soundLevelCurveX, so
            // deserialized sound level entries are not kept.
            set
            {
            }
        }

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor to create this type.
        /// </summary>
        public MAKSSettingDTO()
        {
        }

        /// <summary>
        /// Für die Festlegung von Volumenstromwerten der Berechnungsergebnisse
        /// </summary>
        [XmlElement]
        public string attenuationCurveX
        {
            get
            {
                // This gives the same string as soundLevelCurveX, so the attenuation curve uses
                // the same air flow axis as the sound level curve.
                return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            }
            // This setter is empty, so the property is serialized but any incoming value is
            // ignored.
            set { }
        }

        /// <summary>
        /// Dämfpungswerte als Schwingungsgeschwindigkeit
        /// </summary>
        [XmlElement("attenuationCurveY")]
        public List<SettingsFrCurveYDTOs> attenuations
        {
            get {
                // The eight frequencies match those in SoundsLevels, so both Y lists line up band
                // for band under the same X values.
                return new List<SettingsFrCurveYDTOs>()
                {
                    new SettingsFrCurveYDTOs(){ // Frequency 63
                        // The attenuation63 values are joined in the order of OutComes. An empty
                        // outcome list leaves every value string empty while all eight entries are
                        // still written.
                        frequencyHz = "63",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation63.ToString()))
                    },
                    new SettingsFrCurveYDTOs(){ // Frequency 125
                        frequencyHz = "125",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation125.ToString()))
                    },
                    new SettingsFrCurveYDTOs(){ // Frequency 250
                        frequencyHz = "250",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation250.ToString()))
                    },
                    new SettingsFrCurveYDTOs(){ // Frequency 500
                        frequencyHz = "500",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation500.ToString()))
                    },
                    new SettingsFrCurveYDTOs(){ // Frequency 1000
                        frequencyHz = "1000",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation1000.ToString()))
                    },
                    new SettingsFrCurveYDTOs(){ // Frequency 2000
                        frequencyHz = "2000",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation2000.ToString()))
                    },
                    new SettingsFrCurveYDTOs(){ // Frequency 4000
                        frequencyHz = "4000",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation4000.ToString()))
                    },
                    new SettingsFrCurveYDTOs(){ // Frequency 8000
                        frequencyHz = "8000",
                        value = string.Join(";", OutComes.Select(oc => oc.attenuation8000.ToString()))
                    }
                };
            }
            // Deserialized attenuation entries are discarded, because this getter always rebuilds
            // the list from OutComes.
            set { }
        }
    }
}
