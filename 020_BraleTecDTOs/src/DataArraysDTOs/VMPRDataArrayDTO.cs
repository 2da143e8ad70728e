/*
 * A DataArrayDTO of AirUnitsDTO whose XmlSerializer form writes each VMPRSettingDTO as a repeated,
 * unwrapped "setting" element.
 */
using BraleTec.DTOs.SettingsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [System.Serializable]
    public class VMPRDataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public VMPRSettingDTO[] Settings { get; set; }
    }
}
