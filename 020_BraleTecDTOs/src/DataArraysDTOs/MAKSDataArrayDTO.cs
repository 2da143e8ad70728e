/*
 * A DataArrayDTO of MAKSUnitsDTO, not AirUnitsDTO, whose XmlSerializer form writes each
 * MAKSSettingDTO as a repeated "setting" element.
 */
using BraleTec.DTOs.SettingsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [System.Serializable]
    public class MAKSDataArrayDTO : DataArrayDTO<MAKSUnitsDTO>
    {
        [XmlElement("setting")]
        public MAKSSettingDTO[] Settings { get; set; }
    }
}
