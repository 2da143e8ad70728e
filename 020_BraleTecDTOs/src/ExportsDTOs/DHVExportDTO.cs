/*
 * Maps one DHV product onto the product XML element handled by XmlSerializer. Properties forward
 * to fields inherited from ExportDTO, and componentType keeps its own storage. longDescription and
 * lineasBIM are plain strings hidden from XML, exposed through XmlCDataSection twins that produce
 * longDescription and cadGeometry CDATA blocks. The constructor fills in the DHV series code,
 * ventilation type and short description before any XML values land.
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
  public class DHVExportDTO : ExportDTO<AirUnitsDTO, DHVDataArrayDTO, DHVAttributeDTO, DHVVariableGeoDTO, DHVAccessoryDTO>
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
    /// Auto-property with its own storage and no default; a null value produces no element.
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
    /// Ignored by XmlSerializer so only the CDATA version of the text appears.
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
      // Builds the CDATA node from the current string on each access, keeping characters like <
      // and & literal.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      // Only the node's text is kept when reading, and it goes through longDescription.
      set { longDescription = value.Value; }
    }
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DHVAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DHVDataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    /// <summary>
    /// Each list entry is written as one accessory element inside accessories.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DHVAccessoryDTO> accessories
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
      // Writes lineasBIM as CDATA under cadGeometry, and the setter restores it from the node's
      // text.
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DHVVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// Defaults for DHV that remain unless the XML being read supplies these elements.
    /// </summary>
    public DHVExportDTO()
    {
      _typeVentilation = "L_DRDL";
      _internalSeries = "DHV";
      _shortDescription = "Deckendrallauslässe";

    }
  }
}
