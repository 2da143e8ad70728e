/*
 * Represents a DQF product for XML export under a product root, with every element except
 * componentType stored in fields of the ExportDTO base. Properties are plain forwarders. Texts
 * that may hold markup, namely the long description and the CAD geometry, are kept as ignored
 * strings and travel through CDATA wrapper properties. Lists of attributes, accessories and
 * geometry variables are written as wrapper elements with named items. Values preset in the
 * constructor remain unless the document being read supplies matching elements.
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
public class DQFExportDTO : ExportDTO<AirUnitsDTO, DQFDataArrayDTO, DQFAttributeDTO, DQFVariableGeoDTO, DQFAccessoryDTO>
{
    // Constructor
    public DQFExportDTO() : base()
    {
        // Assigned after base() completes, so these replace whatever the base set for these three
        // fields.
        _typeVentilation = "L_DRDL";
        _internalSeries = "DQF";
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
        // A CDATA node is created from a new XmlDocument on every read, so description markup is
        // written verbatim.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DQFAttributeDTO> attributes
    {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DQFDataArrayDTO dataArray
    {
        get { return _dataArray; }
        set { _dataArray = value; }
    }

    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DQFAccessoryDTO> accessories
    {
        // Uses the base field _accesories. Each entry is written as an accessory element.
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
        // Reading keeps only the Value string of the CDATA node, passing it through lineasBIM into
        // the base.
        set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DQFVariableGeoDTO> cadGeometryVariables
    {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; }
    }
}
