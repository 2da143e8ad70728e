/*
 * Exports a DQJAR product as an XML product record, exposing fields of the generic ExportDTO base
 * as named elements. componentType is the only value stored in this class itself. The long
 * description and CAD geometry exist as serializer-ignored strings, and their CDATA companions
 * carry them into and out of the XML under the original element names. The constructor presets the
 * series, ventilation type and short description, and an XmlSerializer read overrides any of these
 * that the input provides.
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
public class DQJARExportDTO : ExportDTO<AirUnitsDTO, DQJARDataArrayDTO, DQJARAttributeDTO, DQJARVariableGeoDTO, DQJARAccessoryDTO>
{
    // Constructor
    public DQJARExportDTO() : base()
    {
        // This runs after the base constructor, so these values override the base's assignments.
        _typeVentilation = "L_DRDL";
        _internalSeries = "DQJAR";
        _shortDescription = "Deckendrallauslässe";
    }

    // Properties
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
        // Each read builds a fresh XmlDocument for the CDATA node, leaving the description text
        // unescaped inside CDATA.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DQJARAttributeDTO> attributes
    {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DQJARDataArrayDTO dataArray
    {
        get { return _dataArray; }
        set { _dataArray = value; }
    }

    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DQJARAccessoryDTO> accessories
    {
        // Exposes the base field _accesories. Each list entry is serialized as an accessory
        // element.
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
        get { return new XmlDocument().CreateCDataSection(lineasBIM); }
        // Only the Value of the incoming CDATA node is stored, via lineasBIM, in the base field.
        set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DQJARVariableGeoDTO> cadGeometryVariables
    {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; }
    }
}
