/*
 * Data array holding AirUnitsDTO units and DSXLSettingDTO items, each written as a repeated
 * "setting" element.
 */
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.SettingsDTOs;
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [Serializable()]
    public class DSXLDataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public DSXLSettingDTO[] Settings { get; set; }
    }
}
