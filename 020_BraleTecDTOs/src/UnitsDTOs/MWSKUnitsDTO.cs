/*
 * Default unit codes for air flow, pressure difference, sound level and attenuation, written as
 * elements under an XML units root.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.UnitsDTOs
{
    [Serializable]
    [XmlRoot("units")]
    public class MWSKUnitsDTO : UnitsDTO
    {
        [XmlElement] public string airflow = "15001";
        [XmlElement] public string pressurediff = "19001";
        [XmlElement] public string soundlevel = "25001";
        [XmlElement] public string attenuation = "25001";

        public MWSKUnitsDTO() : base()
        {
        }
    }
}
