/*
 * Describes one DBB product as the product element XmlSerializer emits and reads. Inherited
 * ExportDTO fields back the properties, and componentType alone has local auto-property storage.
 * Free text in longDescription and lineasBIM is hidden from the serializer and routed through
 * CDATA-typed properties that write longDescription and cadGeometry elements. The constructor
 * supplies DBB's series code, ventilation type and short description, and an XML file containing
 * those elements overrides them.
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
  public class DBBExportDTO : ExportDTO<AirUnitsDTO, DBBDataArrayDTO, DBBAttributeDTO, DBBVariableGeoDTO, DBBAccessoryDTO>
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
    /// No inherited field or default behind this one; it stays null, and therefore absent from the
    /// XML, until set.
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
    /// Ignored by the serializer; longDescriptionCDATA is its XML form.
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
      // Each get creates a fresh CDATA node from the current text, so angle brackets and
      // ampersands in it are not escaped.
      get { return new XmlDocument().CreateCDataSection(longDescription); }
      // The incoming CDATA node contributes only its text, which is stored back through
      // longDescription.
      set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DBBAttributeDTO> attributes
    {
      get { return _attributes; }
      set { _attributes = value; }
    }

    /// <summary>
    /// The data array is written under the element name ventilationData.
    /// </summary>
    [XmlElement("ventilationData")]
    public DBBDataArrayDTO dataArray
    {
      get { return _dataArray; }
      set { _dataArray = value; }
    }

    /// <summary>
    /// A null accessories list is left out entirely; otherwise each entry becomes an accessory
    /// item.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DBBAccessoryDTO> accessories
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
      // Emits the BIM lines as CDATA under cadGeometry.
      get { return new XmlDocument().CreateCDataSection(lineasBIM); }
      set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DBBVariableGeoDTO> cadGeometryVariables
    {
      get { return _VarialbleGeoDTO; }
      set { _VarialbleGeoDTO = value; }
    }

    /// <summary>
    /// Seeds the DBB defaults; XmlSerializer uses this constructor and then applies any values from
    /// the document.
    /// </summary>
    public DBBExportDTO()
    {
      _typeVentilation = "L_DLDL";
      _internalSeries = "DBB";
      _shortDescription = "Deckenluftdurchlass";

    }
  }
}
