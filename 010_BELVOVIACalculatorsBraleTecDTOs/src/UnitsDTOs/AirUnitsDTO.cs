/*
 * Serializes as a "units" XML element holding fixed unit codes for airflow, pressurediff and
 * soundlevel.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;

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
