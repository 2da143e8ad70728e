/*
 * Shapes one IGA-series product as an XML document rooted at product, for XmlSerializer. Nearly
 * every property passes straight through to a field inherited from the generic ExportDTO base, so
 * the base holds the data and this class only fixes element names and nesting. Free text is kept
 * in plain strings and exposed again through CDATA wrappers, and no accessories element is
 * produced.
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
  public class IGAExportDTO : ExportDTO<AirUnitsDTO, IGADataArrayDTO, IGAAttributeDTO, IGAVariableGeoDTO, AccessoryDTO>
  {
    [XmlElement]
    public string manufacturer
    {
      get { return _manufacturer; }
      set { _manufacturer = value; }
    }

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
      // A new CDATA node is built on each read, so the text is written unescaped inside
      // longDescription; reading XML back runs the setter, which copies the node text into the
      // plain string.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      set { longDescription = value.Value; }
    }

    [XmlArray, XmlArrayItem("attribute")]
    public List<IGAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

    [XmlElement("ventilationData")]
    public IGADataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

    [XmlIgnore]
    public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray, XmlArrayItem("variable")]
    public List<IGAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

    public IGAExportDTO()
    {
      _typeVentilation = "L_DLDL";
      _internalSeries = "IGA";
      _shortDescription = "Deckenimpulsauslässe";
    }
  }
}
