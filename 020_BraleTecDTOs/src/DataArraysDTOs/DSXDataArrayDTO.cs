/*
 * A DataArrayDTO of AirUnitsDTO whose XmlSerializer form writes each DSXSettingDTO as a repeated,
 * unwrapped "setting" element.
 */
using BraleTec.DTOs.SettingsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [System.Serializable]
    public class DSXDataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public DSXSettingDTO[] Settings { get; set; }
    }
}
