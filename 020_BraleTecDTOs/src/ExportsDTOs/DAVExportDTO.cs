/*
 * Maps one DAV product onto the product XML element read and written by XmlSerializer. Each
 * property forwards to an inherited ExportDTO field, except componentType, which is an
 * auto-property. longDescription and lineasBIM are ignored as strings and instead pass through
 * XmlCDataSection twins named longDescription and cadGeometry. The constructor presets the series
 * code DAV, its ventilation type and its short description, and deserialized values replace them
 * where present.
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
  public class DAVExportDTO : ExportDTO<AirUnitsDTO, DAVDataArrayDTO, DAVAttributeDTO, DAVVariableGeoDTO, DAVAccessoryDTO>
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
    /// Not preset by the constructor and not backed by an inherited field; XmlSerializer omits it
    /// while it is null.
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
    /// Kept out of the XML directly so the CDATA twin is the only carrier of this text.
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
      // Wraps the string in a CDATA node from a throwaway XmlDocument, so markup characters in the
      // description are written raw.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      // Deserialization assigns a CDATA node, and only its text is kept.
      set { longDescription = value.Value; }
    }
    /// <summary>
    /// Produces an attributes wrapper with one attribute child per entry.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DAVAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DAVDataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    /// <summary>
    /// Each accessory is written as an accessory item inside an accessories wrapper.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DAVAccessoryDTO> accessories
    {
      get { return _accesories; }
      set { _accesories = value; }
    }

    [XmlIgnore]
    public string lineasBIM
    {
      get { return _lineasBIM; }
      set { _lineasBIM = value; }
    }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      // The cadGeometry element carries lineasBIM as CDATA; reading reverses this through the
      // setter.
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DAVVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// Runs before deserialization fills properties, so these values act as defaults for a freshly
    /// built DAV export.
    /// </summary>
    public DAVExportDTO()
    {
      _typeVentilation = "L_DLDL";
      _internalSeries = "DAV";
      _shortDescription = "Deckenimpulsauslässe";

    }
  }
}
