/*
 * One name-value pair of CAD geometry, with an empty subclass per series so each series' export
 * holds its own element type. BimService.GeoVariables creates and fills these by reflection over a
 * parameter row.
 */
using System;
using System.Xml.Serialization;

namespace SelteTra.DTOs.VariablesGeoDTOs
{
    /// <summary>
    /// One variable of the CAD geometry: its name in the geometry file and its value.
    /// </summary>
    [Serializable]
    public class VariableGeoDTO
    {
        /// <summary>
        /// Taken from the XmlElement name of the source property.
        /// </summary>
        [XmlElement]
        public string name { get; set; }
        /// <summary>
        /// Text form of the property value, with commas changed to dots.
        /// </summary>
        [XmlElement]
        public string value { get; set; }

        public VariableGeoDTO()
        {
        }
    }

    [Serializable]
    public class AQSVariableGeoDTO : VariableGeoDTO { }
    [Serializable]
    public class CNVAVariableGeoDTO : VariableGeoDTO { }
    [Serializable]
    public class CNVVariableGeoDTO : VariableGeoDTO { }
    [Serializable]
    public class CSLVariableGeoDTO : VariableGeoDTO { }
    [Serializable]
    public class CTTVariableGeoDTO : VariableGeoDTO { }
    [Serializable]
    public class D601VariableGeoDTO : VariableGeoDTO { }
    [Serializable]
    public class NBSVariableGeoDTO : VariableGeoDTO { }
}
