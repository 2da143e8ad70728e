/*
 * Maps one DO product onto the product element used by XmlSerializer. Accessors forward to
 * inherited ExportDTO fields, with componentType as the only locally stored value. The description
 * and BIM line strings are hidden from the serializer and round-tripped as CDATA through companion
 * properties. The constructor sets the DO series code, ventilation type and short description,
 * which XML input may overwrite.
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
  public class DOExportDTO : ExportDTO<AirUnitsDTO, DODataArrayDTO, DOAttributeDTO, DOVariableGeoDTO, DOAccessoryDTO>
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
    /// Has no inherited backing field or preset, so it is written only after being assigned a
    /// non-null value.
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
    /// Not serialized directly; the CDATA twin holds its XML form.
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
      // A new XmlDocument serves only as the factory for this CDATA node, so the text is emitted
      // without entity escaping.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      set { longDescription = value.Value; }
    }
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DOAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    /// <summary>
    /// Serialized as the ventilationData element.
    /// </summary>
    [XmlElement("ventilationData")]
    public DODataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    /// <summary>
    /// A null list omits accessories; otherwise one accessory item is written per entry.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DOAccessoryDTO> accessories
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
      // Emits the BIM lines as CDATA in cadGeometry, and the setter copies the node text back on
      // reading.
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DOVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// Parameterless constructor used by XmlSerializer; it gives DO its defaults before document
    /// values are applied.
    /// </summary>
    public DOExportDTO()
    {
      _typeVentilation = "L_DRDL";
      _internalSeries = "DO";
      _shortDescription = "Deckendrallauslässe";

    }
  }
}
