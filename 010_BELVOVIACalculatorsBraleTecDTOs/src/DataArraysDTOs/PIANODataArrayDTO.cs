/*
 * Serializable data array over AirUnitsDTO whose repeated "setting" XML elements, written without
 * a wrapper element, map to a PIANOSettingDTO array.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
{
    [Serializable]
    public class PIANODataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public PIANOSettingDTO[] Settings { get; set; }
    }
}
