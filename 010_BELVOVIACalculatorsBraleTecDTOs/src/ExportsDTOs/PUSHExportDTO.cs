/*
 * Shapes one PUSH-series product as an XML product document for XmlSerializer, storing its values
 * in fields inherited from the generic ExportDTO base. Long text and the lineasBIM geometry string
 * travel as CDATA. As in QA, no accessories property is declared, so no accessory list is written
 * even though the base takes an accessory type.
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
  public class PUSHExportDTO : ExportDTO<AirUnitsDTO, PUSHDataArrayDTO, PUSHAttributeDTO, PUSHVariableGeoDTO, AccessoryDTO>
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
    public List<PUSHAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

    [XmlElement("ventilationData")]
    public PUSHDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

    [XmlIgnore]
    public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray, XmlArrayItem("variable")]
    public List<PUSHVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

    public PUSHExportDTO()
    {
      _typeVentilation = "L_QLDL";
      _internalSeries = "PUSH";
      _shortDescription = "Quellluftdurchlass";
    }
  }
}
