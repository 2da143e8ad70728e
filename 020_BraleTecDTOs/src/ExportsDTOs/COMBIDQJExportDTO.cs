/*
 * Maps one COMBIDQJ product onto the XML shape of a product element for XmlSerializer. Most
 * properties are thin accessors over fields inherited from ExportDTO; componentType is the
 * exception and keeps its own auto-property storage. The two free-text values, longDescription and
 * lineasBIM, are held as plain strings that the serializer skips. Twin XmlCDataSection properties
 * write that text as longDescription and cadGeometry CDATA blocks and copy it back when reading.
 * The constructor presets the series code, ventilation type and short description, and
 * XmlSerializer overwrites them when the incoming XML carries those elements.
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
  /// <summary>
  /// Every export DTO in these files uses the root name product, so the root alone does not
  /// identify the series; the internalSeries element does.
  /// </summary>
  [XmlRoot("product")]
  [System.Serializable]
  public class COMBIDQJExportDTO : ExportDTO<AirUnitsDTO, COMBIDQJDataArrayDTO, COMBIDQJAttributeDTO, COMBIDQJVariableGeoDTO, COMBIDQJAccessoryDTO>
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
    /// This auto-property has no inherited backing field and no constructor default. A null value
    /// means XmlSerializer leaves the element out.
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
    /// Excluded from XML so the text is not written twice; longDescriptionCDATA carries it instead.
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
      // A new XmlDocument is built on each read only to act as a node factory. Inside CDATA,
      // characters such as < and & stay unescaped, so "A < B & C" appears verbatim within the
      // CDATA markers.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      // When reading, only the node's text is kept, and it is stored through longDescription.
      set { longDescription = value.Value; }
    }
    /// <summary>
    /// Serialized as an attributes element holding one attribute child per list entry; a null list
    /// leaves the element out.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<COMBIDQJAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public COMBIDQJDataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<COMBIDQJAccessoryDTO> accessories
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

    /// <summary>
    /// Same CDATA wrapping as the long description, but emitted under the element name cadGeometry.
    /// </summary>
    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<COMBIDQJVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// XmlSerializer calls this parameterless constructor before reading, so these presets remain
    /// only where the XML lacks the matching element.
    /// </summary>
    public COMBIDQJExportDTO()
    {
      _typeVentilation = "L_DRDL";
      _internalSeries = "COMBIDQJ";
      _shortDescription = "Deckendrallauslässe";

    }
  }
}
