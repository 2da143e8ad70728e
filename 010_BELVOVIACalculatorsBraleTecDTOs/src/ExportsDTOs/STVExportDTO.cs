/*
 * Maps an STV product export onto an XML product element, turning the base class's protected
 * fields into public serializable properties. XmlSerializer constructs it through the
 * parameterless constructor and then applies only the elements present, so absent ones keep the
 * defaults below. Long description and CAD geometry text are emitted as CDATA through wrapper
 * properties, while the matching string properties are ignored so each text appears once.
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
public class STVExportDTO : ExportDTO<DTOs.UnitsDTOs.AirUnitsDTO, STVDataArrayDTO, DTOs.AttributesDTOs.STVAttributeDTO, STVVariableGeoDTO, DTOs.AccessoriesDTOs.AccessoryDTO>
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
        // Creates a new CDATA section on every read so markup in the text passes through
        // unescaped; the setter takes the text from Value.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public new List<DTOs.AttributesDTOs.STVAttributeDTO> attributes {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public new STVDataArrayDTO dataArray {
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
    public new List<STVVariableGeoDTO> cadGeometryVariables {
        // Emitted as cadGeometryVariables with one variable element per entry, stored in the base
        // class's _VarialbleGeoDTO list.
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; } }

    public STVExportDTO() {
        // Shares ventilation type and short description with TVO; only the series distinguishes
        // them.
        _typeVentilation = "L_TV";
        _internalSeries = "STV";
        _shortDescription = "Tellerventil";
    }
}
