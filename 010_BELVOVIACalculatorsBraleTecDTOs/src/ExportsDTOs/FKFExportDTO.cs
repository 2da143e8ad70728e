/*
 * Maps an FKF product export onto an XML document whose root element is product, exposing the base
 * class's protected fields as public serializable properties. XmlSerializer creates it through the
 * parameterless constructor, so the series, ventilation type and short description set there
 * remain unless the XML supplies those elements. Long description and CAD geometry text reach the
 * XML only as CDATA, through wrapper properties paired with string properties the serializer
 * ignores.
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
public class FKFExportDTO : ExportDTO<DTOs.UnitsDTOs.AirUnitsDTO, FKFDataArrayDTO, DTOs.AttributesDTOs.FKFAttributeDTO, FKFVariableGeoDTO, DTOs.AccessoriesDTOs.AccessoryDTO>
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
        // Builds a fresh CDATA section on every read, so markup characters in the text are written
        // unescaped; on deserialization the setter takes the text back from the section's Value.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public new List<DTOs.AttributesDTOs.FKFAttributeDTO> attributes {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public new FKFDataArrayDTO dataArray {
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
    public new List<FKFVariableGeoDTO> cadGeometryVariables {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; } }

    public FKFExportDTO() {
        _typeVentilation = "L_FK";
        _internalSeries = "FKF";
        _shortDescription = "Schwebstofffilterkasten";
    }
}
