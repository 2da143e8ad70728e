/*
 * Data array holding AirUnitsDTO units and _4DESettingDTO items, each written as a repeated
 * "setting" element.
 */
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.SettingsDTOs;
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [Serializable()]
    public class _4DEDataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public _4DESettingDTO[] Settings { get; set; }
    }
}
