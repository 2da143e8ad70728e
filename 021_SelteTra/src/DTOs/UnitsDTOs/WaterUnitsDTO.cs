using System;
using System.Xml.Serialization;

namespace SelteTra.DTOs.UnitsDTOs
{
    /// <summary>
    /// Units of the heating and cooling data: thermal output in W, water flow in l/h, water
    /// pressure loss in kPa and water content in l.
    /// </summary>
    [XmlRoot("units")]
    [Serializable]
    public class WaterUnitsDTO : UnitsDTO
    {
        [XmlElement]
        public string thermalOutput = "W";
        [XmlElement]
        public string massFlow = "l/h";
        [XmlElement]
        public string pressureLoss = "kPa";
        [XmlElement]
        public string waterCapacity = "l";
    }
}
