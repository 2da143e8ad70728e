/*
 * Serializes as a "units" XML element with fixed unit codes for four quantities. Attenuation and
 * soundlevel share the same code.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;

[XmlRoot("units")]
[Serializable]
public class MAKSUnitsDTO : UnitsDTO
{
    [XmlElement]
    public string airflow = "15001";
    [XmlElement]
    public string pressurediff = "19001";
    [XmlElement]
    public string soundlevel = "25001";
    [XmlElement]
    public string attenuation = "25001";
}
