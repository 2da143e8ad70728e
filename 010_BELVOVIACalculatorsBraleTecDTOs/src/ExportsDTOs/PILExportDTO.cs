/*
 * Shapes one PIL-series product as an XML product document for XmlSerializer; the generic
 * ExportDTO base supplies the backing fields and this class sets the element names. PIL exposes
 * accessories as well as attributes and geometry variables, so the output has attributes,
 * accessories and cadGeometryVariables lists, each under its own wrapper element.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
  [XmlRoot("product")]
  [System.Serializable]
  public class PILExportDTO : ExportDTO<AirUnitsDTO, PILDataArrayDTO, PILAttributeDTO, PILVariableGeoDTO, PILAccessoryDTO>
  {
    [XmlElement]
    public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

    [XmlElement]
    public string orderCode { get => _orderCode; set => _orderCode = value; }

    [XmlElement]
    public string internalSeries { get => _internalSeries; set => _internalSeries = value; }

    [XmlElement]
    public string typeVentilation { get => _typeVentilation; set => _typeVentilation = value; }

    [XmlElement]
    public string componentType { get; set; }

    [XmlElement]
    public string shortDescription { get => _shortDescription; set => _shortDescription = value; }

    [XmlIgnore]
    public string longDescription { get => _longDescription; set => _longDescription = value; }

    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      set { longDescription = value.Value; }
    }

    [XmlArray, XmlArrayItem("attribute")]
    public List<PILAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

    /// <summary>
    /// The data array is renamed ventilationData in the XML; its inner layout is defined by
    /// PILDataArrayDTO.
    /// </summary>
    [XmlElement("ventilationData")]
    public PILDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

    [XmlArray, XmlArrayItem("accessory")]
    public List<PILAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

    [XmlIgnore]
    public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray, XmlArrayItem("variable")]
    public List<PILVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

    public PILExportDTO()
    {
      _typeVentilation = "L_DLDL";
      _internalSeries = "PIL";
      _shortDescription = "Deckenimpulsauslässe";
    }
  }
}
