/*
 * Holds default unit codes for air flow, pressure difference and sound level as elements under an
 * XML units root.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.UnitsDTOs
{
    [Serializable]
    [XmlRoot("units")]
    public class AirUnitsDTO : UnitsDTO
    {
        [XmlElement] public string airflow = "15001";
        [XmlElement] public string pressurediff = "19001";
        [XmlElement] public string soundlevel = "25002";

        public AirUnitsDTO() : base()
        {
        }
    }
}
