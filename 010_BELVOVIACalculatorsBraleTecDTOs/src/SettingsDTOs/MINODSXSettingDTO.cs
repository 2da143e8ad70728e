/*
 * Flattens OutComes into two semicolon lists for XML, with AirFlow values in soundLevelCurveX and
 * SoundLevel values in soundLevelCurveY, index by index.
 */
using System;
using System.Linq;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    [Serializable]
    public class MINODSXSettingDTO : SettingDTO<MINODSXOutcomeDTO>
    {
        #region Forderung

        [XmlElement]
        public string soundLevelCurveX
        {
            // No outcomes give an empty string, and a null OutComes makes Select throw.
            get { return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString())); }
            set { }
        }

        [XmlElement]
        public string soundLevelCurveY
        {
            get { return string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString())); }
            set { }
        }

        #endregion
    }
}
