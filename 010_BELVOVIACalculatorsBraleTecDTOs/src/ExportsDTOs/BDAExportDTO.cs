/*
 * Shapes one BDA product as an XML product document by exposing fields held in the generic
 * ExportDTO base as named elements. Nearly every property reads and writes a base field, so the
 * state lives in the base. componentType is the one auto-property with its own storage. Long texts
 * are kept as plain strings marked ignored, and paired properties wrap them in CDATA under the
 * element names longDescription and cadGeometry. The constructor presets three values, and an
 * XmlSerializer read overwrites any of them whose elements appear in the input.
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

/// <summary>
/// No accessories property is declared, so no accessory list is written for this series even though
/// the base is typed with AccessoryDTO.
/// </summary>
[Serializable]
[XmlRoot("product")]
public class BDAExportDTO : ExportDTO<AirUnitsDTO, BDADataArrayDTO, BDAAttributeDTO, BDAVariableGeoDTO, AccessoryDTO>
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
        // A new XmlDocument and CDATA node are built on each read, so the text is emitted inside
        // CDATA instead of being entity-escaped.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray] [XmlArrayItem("attribute")] public List<BDAAttributeDTO> attributes
    {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public BDADataArrayDTO dataArray
    {
        get { return _dataArray; }
        set { _dataArray = value; }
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
    public List<BDAVariableGeoDTO> cadGeometryVariables
    {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; }
    }

    public BDAExportDTO() : base()
    {
        _typeVentilation = "L_WWD";
        _internalSeries = "BDA";
        _shortDescription = "Weitwurfdüse";
    }
}
