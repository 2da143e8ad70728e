/*
 * Serializes a DAV product as an XML product element whose child elements come from fields kept in
 * the ExportDTO base. Unlike the BDA and CDD exports, it also writes an accessory list. The
 * getters and setters only forward to base fields, except componentType, which has its own
 * backing. The long description and the CAD geometry are stored as plain strings and serialized as
 * CDATA through wrapper properties. The constructor fills in the series, ventilation type and
 * short description, and deserialized elements then take precedence.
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
public class DAVExportDTO : ExportDTO<AirUnitsDTO, DAVDataArrayDTO, DAVAttributeDTO, DAVVariableGeoDTO, DAVAccessoryDTO>
{
    [XmlElement] public string manufacturer
    {
        get { return _manufacturer; }
        set { _manufacturer = value; }
    }

    [XmlElement] public string orderCode
    {
        get { return _orderCode; }
        set { _orderCode = value; }
    }

    [XmlElement] public string internalSeries
    {
        get { return _internalSeries; }
        set { _internalSeries = value; }
    }

    [XmlElement] public string typeVentilation
    {
        get { return _typeVentilation; }
        set { _typeVentilation = value; }
    }

    [XmlElement] public string componentType { get; set; }

    [XmlElement] public string shortDescription
    {
        get { return _shortDescription; }
        set { _shortDescription = value; }
    }

    [XmlIgnore] public string longDescription
    {
        get { return _longDescription; }
        set { _longDescription = value; }
    }

    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
        // Each get creates a fresh XmlDocument only to produce a CDATA node, so markup inside the
        // description is written verbatim.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray] [XmlArrayItem("attribute")] public List<DAVAttributeDTO> attributes
    {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DAVDataArrayDTO dataArray
    {
        get { return _dataArray; }
        set { _dataArray = value; }
    }

    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DAVAccessoryDTO> accessories
    {
        // Backed by the base field _accesories. Each list entry becomes an accessory element
        // inside an accessories wrapper.
        get { return _accesories; }
        set { _accesories = value; }
    }

    [XmlIgnore] public string lineasBIM
    {
        get { return _lineasBIM; }
        set { _lineasBIM = value; }
    }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
        get { return new XmlDocument().CreateCDataSection(lineasBIM); }
        set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DAVVariableGeoDTO> cadGeometryVariables
    {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; }
    }

    public DAVExportDTO() : base()
    {
        // These run after base(), so they override the base's values for these three fields.
        _typeVentilation = "L_DLDL";
        _internalSeries = "DAV";
        _shortDescription = "Deckenimpulsauslässe";
    }
}
