/*
 * A DataArrayDTO of AirUnitsDTO whose XmlSerializer form writes each COMBIDSCSettingDTO as a
 * repeated, unwrapped "setting" element.
 */
using BraleTec.DTOs.SettingsDTOs;
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    [System.Serializable]
    public class COMBIDSCDataArrayDTO : DataArrayDTO<AirUnitsDTO>
    {
        [XmlElement("setting")]
        public COMBIDSCSettingDTO[] Settings { get; set; }
    }
}
