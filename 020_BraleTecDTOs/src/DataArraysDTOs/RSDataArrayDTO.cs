/*
 * A DataArrayDTO of RSUnitsDTO, not AirUnitsDTO, whose XmlSerializer form writes each RSSettingDTO
 * as a repeated "setting" element.
 */
using BraleTec.DTOs.SettingsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [System.Serializable]
    public class RSDataArrayDTO : DataArrayDTO<RSUnitsDTO>
    {
        [XmlElement("setting")]
        public RSSettingDTO[] Settings { get; set; }
    }
}
