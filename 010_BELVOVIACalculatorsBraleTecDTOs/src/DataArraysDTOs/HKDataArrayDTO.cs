/*
 * Binds an XML data array to the base fields plus every "setting" child, listed without a wrapper
 * element, as HKSettingDTO entries.
 */
using System;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs{
    [Serializable]
    public class HKDataArrayDTO :DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public HKSettingDTO[] Settings { get; set; }
    }
}
