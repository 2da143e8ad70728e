/*
 * Maps one DBBRR product to a product XML element for XmlSerializer, using accessors over
 * inherited ExportDTO fields. It has no accessories property, so no accessories element is ever
 * written or read, even though the base type is parameterized with AccessoryDTO. As in the other
 * exports, longDescription and lineasBIM travel through CDATA twins, and the constructor presets
 * the series, ventilation type and short description.
 */
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BraleTec.DTOs.ExportsDTOs
{
  [XmlRoot("product")]
  [System.Serializable]
  public class DBBRRExportDTO : ExportDTO<AirUnitsDTO, DBBRRDataArrayDTO, DBBRRAttributeDTO, DBBRRVariableGeoDTO, AccessoryDTO>
  {
    [XmlElement]
    public string manufacturer
    {
      get { return _manufacturer; }
      set { _manufacturer = value; }
    }
    [XmlElement]
    public string orderCode
    {
      get { return _orderCode; }
      set { _orderCode = value; }
    }

    [XmlElement]
    public string internalSeries
    {
      get { return _internalSeries; }
      set { _internalSeries = value; }
    }

    [XmlElement]
    public string typeVentilation
    {
      get { return _typeVentilation; }
      set { _typeVentilation = value; }
    }

    /// <summary>
    /// Local auto-property with no default, omitted from the XML while null.
    /// </summary>
    [XmlElement]
    public string componentType { get; set; }

    [XmlElement]
    public string shortDescription
    {
      get { return _shortDescription; }
      set { _shortDescription = value; }
    }

    /// <summary>
    /// Serializer-ignored; its text is carried by longDescriptionCDATA.
    /// </summary>
    [XmlIgnore]
    public string longDescription
    {
      get
      {
        return _longDescription;
      }
      set
      {
        _longDescription = value;
      }
    }

    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
      // A throwaway XmlDocument creates the CDATA node, so raw markup in the description survives
      // unescaped.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      set { longDescription = value.Value; }
    }
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DBBRRAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    /// <summary>
    /// Written as ventilationData regardless of the property name.
    /// </summary>
    [XmlElement("ventilationData")]
    public DBBRRDataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    /// <summary>
    /// Hidden from XML; lineasBIMCDATA serializes this string.
    /// </summary>
    [XmlIgnore]
    public string lineasBIM
    {
      get { return _lineasBIM; }
      set { _lineasBIM = value; }
    }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      // Geometry text is written as CDATA under cadGeometry and restored from the node's text on
      // reading.
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DBBRRVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// Presets that differ from most other series here: the ventilation type and short description
    /// set for DBBRR. Deserialized elements replace them.
    /// </summary>
    public DBBRRExportDTO()
    {
      _typeVentilation = "L_KGI";
      _internalSeries = "DBBRR";
      _shortDescription = "Kanalgitter";

    }
  }
}
