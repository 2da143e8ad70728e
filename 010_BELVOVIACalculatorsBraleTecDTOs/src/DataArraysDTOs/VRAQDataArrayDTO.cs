/*
 * Serializable data array over AirUnitsDTO whose repeated "setting" XML elements, written without
 * a wrapper element, map to a VRAQSettingDTO array.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
{
    [Serializable]
    public class VRAQDataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public VRAQSettingDTO[] Settings { get; set; }
    }
}
