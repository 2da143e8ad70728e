/*
 * Maps a WDA product export onto an XML product element, exposing the base class's protected
 * fields as public serializable properties. XmlSerializer uses the parameterless constructor
 * before applying elements, so the defaults below survive for anything the XML leaves out. Long
 * description and CAD geometry are serialized as CDATA through wrapper properties, with their
 * plain string properties ignored so each text is written once.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;

[Serializable()]
[XmlRoot("product")]
public class WDAExportDTO : ExportDTO<DTOs.UnitsDTOs.AirUnitsDTO, WDADataArrayDTO, DTOs.AttributesDTOs.WDAAttributeDTO, WDAVariableGeoDTO, DTOs.AccessoriesDTOs.AccessoryDTO>
{
    [XmlElement]
    public new string manufacturer {
        get { return _manufacturer; }
        set { _manufacturer = value; } }

    [XmlElement]
    public new string orderCode {
        get { return _orderCode; }
        set { _orderCode = value; } }

    [XmlElement]
    public new string internalSeries {
        get { return _internalSeries; }
        set { _internalSeries = value; } }

    [XmlElement]
    public new string typeVentilation {
        get { return _typeVentilation; }
        set { _typeVentilation = value; } }

    [XmlElement]
    public new string componentType { get; set; }

    [XmlElement]
    public new string shortDescription {
        get { return _shortDescription; }
        set { _shortDescription = value; } }

    [XmlIgnore]
    public new string longDescription {
        get { return _longDescription; }
        set { _longDescription = value; } }

    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA {
        // Builds a new CDATA section on each read so markup is written unescaped; setting it
        // copies the section's Value back into longDescription.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public new List<DTOs.AttributesDTOs.WDAAttributeDTO> attributes {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public new WDADataArrayDTO dataArray {
        get { return _dataArray; }
        set { _dataArray = value; }
    }

    [XmlIgnore]
    public new string lineasBIM {
        get { return _lineasBIM; }
        set { _lineasBIM = value; } }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA {
        get { return new XmlDocument().CreateCDataSection(lineasBIM); }
        set { lineasBIM = value.Value; } }

    [XmlArray]
    [XmlArrayItem("variable")]
    public new List<WDAVariableGeoDTO> cadGeometryVariables {
        // Written as cadGeometryVariables holding one variable element per entry, sharing the base
        // class's _VarialbleGeoDTO list.
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; } }

    public WDAExportDTO() {
        // Shares ventilation type and short description with MINODSA exports.
        _typeVentilation = "L_WWD";
        _internalSeries = "WDA";
        _shortDescription = "Weitwurfdüse";
    }
}
