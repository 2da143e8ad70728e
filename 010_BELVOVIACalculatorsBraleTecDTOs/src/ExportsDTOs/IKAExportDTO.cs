/*
 * Shapes one IKA-series product as an XML document rooted at product, for XmlSerializer, with
 * properties mapped onto fields inherited from the generic ExportDTO base. The base holds the
 * state, and this class picks element names, wraps free text in CDATA and nests lists under
 * wrapper elements.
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
  public class IKAExportDTO : ExportDTO<AirUnitsDTO, IKADataArrayDTO, IKAAttributeDTO, IKAVariableGeoDTO, IKAAccessoryDTO>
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

    /// <summary>
    /// longDescription itself is ignored by the serializer; this wrapper takes its place under the
    /// same element name, so text with markup characters goes out as CDATA rather than escaped.
    /// </summary>
    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      set { longDescription = value.Value; }
    }

    [XmlArray, XmlArrayItem("attribute")]
    public List<IKAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

    [XmlElement("ventilationData")]
    public IKADataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

    [XmlArray, XmlArrayItem("accessory")]
    public List<IKAAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

    [XmlIgnore]
    public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray, XmlArrayItem("variable")]
    public List<IKAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

    public IKAExportDTO()
    {
      _typeVentilation = "L_DLDL";
      _internalSeries = "IKA";
      _shortDescription = "Deckenluftdurchlass";
    }
  }
}
