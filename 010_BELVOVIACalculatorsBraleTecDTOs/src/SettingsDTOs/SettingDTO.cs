/*
 * Base for the setting records. It holds a list of outcomes and exposes their AirFlow and
 * PressureLoss values as two semicolon-joined strings, which XmlSerializer writes as the pressure
 * curve.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs
{
    public abstract class SettingDTO<T> where T : OutcomeDTO
    {
        [XmlAttribute()]
        public string name { get; set; }
        /// <summary>
        /// This list is not serialized itself, and the curve getters read it and throw if it is
        /// null.
        /// </summary>
        [XmlIgnore()]
        public List<T> OutComes { get; set; }
        [XmlElement()]
        public string pressureDiffCurveX
        {
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
            }
            // The setter is empty, so pressure curve text read from XML never changes OutComes.
            set
            {
                //empty
            }
        }
        [XmlElement()]
        public string pressureDiffCurveY
        {
            get
            {
                return string.Join(";", OutComes.Select(oc => oc.PressureLoss.ToString()));
            }
            set
            {
                //empty
            }
        }
    }
}
