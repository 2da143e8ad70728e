using System;
using System.Xml.Serialization;

namespace SelteTra.DTOs.UnitsDTOs
{
    /// <summary>
    /// Units of the ventilation data: the same codes as the air products' AirUnitsDTO.
    /// </summary>
    [XmlRoot("units")]
    [Serializable]
    public class AirUnitsDTO : UnitsDTO
    {
        [XmlElement]
        public string airflow = "15001";
        [XmlElement]
        public string pressurediff = "19001";
        [XmlElement]
        public string soundlevel = "25002";
    }
}
