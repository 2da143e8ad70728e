/*
 * Serializable data array typed by RSUnitsDTO rather than AirUnitsDTO; its repeated "setting" XML
 * elements map to an RSSettingDTO array.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
{
    [Serializable]
    public class RSDataArrayDTO : DataArrayDTO<RSUnitsDTO>
    {
        [XmlElement("setting")]
        public RSSettingDTO[] Settings { get; set; }
    }
}
