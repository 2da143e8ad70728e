/*
 * A DataArrayDTO of MWSKUnitsDTO, not AirUnitsDTO, whose XmlSerializer form writes each
 * MWSKSettingDTO as a repeated "setting" element.
 */
using BraleTec.DTOs.SettingsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [System.Serializable]
    public class MWSKDataArrayDTO : DataArrayDTO<MWSKUnitsDTO>
    {
        [XmlElement("setting")]
        public MWSKSettingDTO[] Settings { get; set; }
    }
}
