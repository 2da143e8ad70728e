/*
 * Builds the XML product record for a DHV product from fields held in the ExportDTO base, exposed
 * through thin forwarding properties. Only componentType stores its value in this class. Text
 * fields that may contain markup are held as ignored strings and serialized through CDATA wrapper
 * properties under the names longDescription and cadGeometry. The constructor sets the series,
 * ventilation type and short description; XmlSerializer then replaces those when the input
 * contains the matching elements.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;

[Serializable]
[XmlRoot("product")]
public class DHVExportDTO : ExportDTO<AirUnitsDTO, DHVDataArrayDTO, DHVAttributeDTO, DHVVariableGeoDTO, DHVAccessoryDTO>
{
    #region Constructor
    public DHVExportDTO() : base()
    {
        // The constructor is not a serialized member, so declaring it before the properties has no
        // effect on the XML. It runs after base() and overrides these base fields.
        _typeVentilation = "L_DRDL";
        _internalSeries = "DHV";
        _shortDescription = "Deckendrallauslässe";
    }
    #endregion
    
    #region Propiedades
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
    
    [XmlElement]
    public string componentType { get; set; }

    [XmlElement]
    public string shortDescription
    {
        get { return _shortDescription; }
        set { _shortDescription = value; }
    }

    [XmlIgnore]
    public string longDescription
    {
        get { return _longDescription; }
        set { _longDescription = value; }
    }

    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
        get { return new XmlDocument().CreateCDataSection(longDescription); }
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

    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DHVAccessoryDTO> accessories
    {
        // Base field _accesories, emitted as an accessories wrapper with one accessory element per
        // entry.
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
        // Each read makes a new XmlDocument to create the CDATA node, so geometry text is written
        // without entity escaping.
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
    #endregion
}
