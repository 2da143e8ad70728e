/*
 * Maps one DQF product onto the product XML element for XmlSerializer. Every accessor except
 * componentType reads and writes a field inherited from ExportDTO. longDescription and lineasBIM
 * are kept as plain strings that the serializer ignores, and their XmlCDataSection twins write and
 * read them as longDescription and cadGeometry CDATA content. The constructor presets DQF's series
 * code, ventilation type and short description, and incoming XML can replace them.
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
  public class DQFExportDTO : ExportDTO<AirUnitsDTO, DQFDataArrayDTO, DQFAttributeDTO, DQFVariableGeoDTO, DQFAccessoryDTO>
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
    /// Locally stored and unset by default; left out of the XML while null.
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
    /// Skipped by the serializer so the text is written only once, as CDATA.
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
      // Creates the CDATA node afresh from the string each time, so "A < B & C" is written
      // verbatim.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      // Reading keeps only the text of the supplied node.
      set { longDescription = value.Value; }
    }
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DQFAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DQFDataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    /// <summary>
    /// A list of accessories becomes an accessories wrapper with accessory items; null writes
    /// nothing.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DQFAccessoryDTO> accessories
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
      // lineasBIM is written as CDATA under cadGeometry and restored by the setter.
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DQFVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// Defaults for a new DQF export; XmlSerializer replaces them only where the document has these
    /// elements.
    /// </summary>
    public DQFExportDTO()
    {
      _typeVentilation = "L_DRDL";
      _internalSeries = "DQF";
      _shortDescription = "Deckendrallauslässe";

    }
  }
}
