/*
 * Default unit codes for four quantities, written as elements under an XML units root.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.UnitsDTOs
{
    [Serializable]
    [XmlRoot("units")]
    public class MAKSUnitsDTO : UnitsDTO
    {
        [XmlElement] public string airflow = "15001";
        [XmlElement] public string pressurediff = "19001";
        [XmlElement] public string soundlevel = "25001";
        /// <summary>
        /// Attenuation uses the same code as sound level.
        /// </summary>
        [XmlElement] public string attenuation = "25001";

        public MAKSUnitsDTO() : base()
        {
        }
    }
}
