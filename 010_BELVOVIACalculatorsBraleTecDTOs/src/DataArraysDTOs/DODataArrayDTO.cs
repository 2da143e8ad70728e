/*
 * Extends the base data array with DOSettingDTO items, one per "setting" element found directly
 * inside the array in the XML.
 */
using System;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs{
    [Serializable]
    public class DODataArrayDTO :DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public DOSettingDTO[] Settings { get; set; }
    }
}
