/*
 * Shapes one QA-series product as an XML document rooted at product, for XmlSerializer. Properties
 * forward to fields held by the generic ExportDTO base, except componentType, which is stored
 * here. Plain text fields become simple elements, free text and geometry become CDATA sections,
 * and attributes and geometry variables become wrapped lists; there is no accessory list.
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
  public class QAExportDTO : ExportDTO<AirUnitsDTO, QADataArrayDTO, QAAttributeDTO, QAVariableGeoDTO, AccessoryDTO>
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
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      // On deserialization the serializer hands over the parsed CDATA node, and its Value text is
      // stored as the plain string.
      set { longDescription = value.Value; }
    }

    [XmlArray, XmlArrayItem("attribute")]
    public List<QAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

    [XmlElement("ventilationData")]
    public QADataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

    [XmlIgnore]
    public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray, XmlArrayItem("variable")]
    public List<QAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

    public QAExportDTO()
    {
      _typeVentilation = "L_QLDL";
      _internalSeries = "QA";
      _shortDescription = "Quellluftdurchlass";
    }
  }
}
