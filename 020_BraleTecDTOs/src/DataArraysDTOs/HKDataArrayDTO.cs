/*
 * A DataArrayDTO of AirUnitsDTO whose XmlSerializer form writes each HKSettingDTO as a repeated,
 * unwrapped "setting" element.
 */
using BraleTec.DTOs.SettingsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [System.Serializable]
    public class HKDataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public HKSettingDTO[] Settings { get; set; }
    }
}
