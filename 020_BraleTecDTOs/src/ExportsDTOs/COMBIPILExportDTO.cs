/*
 * Maps one COMBIPIL product onto a product XML element for XmlSerializer, through accessors over
 * fields inherited from ExportDTO. Plain-string longDescription and lineasBIM are hidden from the
 * serializer. Their XmlCDataSection twins emit and read the same text as CDATA under
 * longDescription and cadGeometry. Lists become wrapper elements with named items, and the data
 * array is written as ventilationData. The constructor seeds the series code, ventilation type and
 * short description before any deserialized values are applied.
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
  public class COMBIPILExportDTO : ExportDTO<AirUnitsDTO, COMBIPILDataArrayDTO, COMBIPILAttributeDTO, COMBIPILVariableGeoDTO, COMBIPILAccessoryDTO>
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
    /// Stored on this class itself rather than in an inherited field, so it starts as null; a null
    /// value is omitted from the output.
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
    /// Hidden from XML; the CDATA property below is what gets written and read.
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
      // The wrapper is rebuilt from the current string on every get. Editing the returned node
      // therefore does not change longDescription; only assigning the property does.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      set { longDescription = value.Value; }
    }
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<COMBIPILAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    /// <summary>
    /// The property name dataArray is not used in XML; the element is named ventilationData.
    /// </summary>
    [XmlElement("ventilationData")]
    public COMBIPILDataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    /// <summary>
    /// Written as accessories with one accessory child per entry; a null list produces no element.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<COMBIPILAccessoryDTO> accessories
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
      // Geometry text goes out as CDATA under cadGeometry, so "x<10 & y>5" is emitted unescaped.
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<COMBIPILVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// These assignments run before XmlSerializer applies values from the XML, which replace them
    /// only when the matching elements exist.
    /// </summary>
    public COMBIPILExportDTO()
    {
      _typeVentilation = "L_DRDL";
      _internalSeries = "COMBIPIL";
      _shortDescription = "Deckendrallauslässe";

    }
  }
}
