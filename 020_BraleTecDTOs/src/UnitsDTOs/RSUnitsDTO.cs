/*
 * Default unit codes for four quantities, serialized under an XML units root.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.UnitsDTOs
{
    [Serializable]
    [XmlRoot("units")]
    public class RSUnitsDTO : UnitsDTO
    {
        [XmlElement] public string airflow = "15001";
        [XmlElement] public string pressurediff = "19001";
        [XmlElement] public string soundlevel = "25001";
        [XmlElement] public string attenuation = "25001";

        /// <summary>
        /// XmlSerializer requires this public parameterless constructor to create the object.
        /// </summary>
        public RSUnitsDTO() : base()
        {
        }
    }
}
