/*
 * Shapes one LWD-series product as an XML product document for XmlSerializer. Each property passes
 * through to a field of the generic ExportDTO base, except componentType, which has its own
 * storage. Strings that must keep their markup appear twice, as an ignored plain property and as a
 * CDATA wrapper that the serializer writes in its place.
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
  public class LWDExportDTO : ExportDTO<AirUnitsDTO, LWDDataArrayDTO, LWDAttributeDTO, LWDVariableGeoDTO, LWDAccessoryDTO>
  {
    public LWDExportDTO()
    {
      _typeVentilation = "L_KGI";
      _internalSeries = "LWD";
      _shortDescription = "Kanalgitter";
    }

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
    public List<LWDAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

    [XmlElement("ventilationData")]
    public LWDDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

    [XmlArray, XmlArrayItem("accessory")]
    public List<LWDAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

    [XmlIgnore]
    public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      // The setter reads value.Value, so when XML is read the CDATA text ends up in lineasBIM.
      set { lineasBIM = value.Value; }
    }

    [XmlArray, XmlArrayItem("variable")]
    public List<LWDVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }
  }
}
