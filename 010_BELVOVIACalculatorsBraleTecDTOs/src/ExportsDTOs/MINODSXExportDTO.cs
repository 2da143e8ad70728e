/*
 * Maps a MINODSX product export onto an XML product element, exposing the base class's protected
 * fields as public properties for XmlSerializer. Deserialization calls the parameterless
 * constructor first, so its defaults remain for any element the XML omits. There is no
 * cadGeometryVariables property here, so the base _VarialbleGeoDTO list never reaches the XML;
 * geometry travels only as CDATA text.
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
public class MINODSXExportDTO : ExportDTO<DTOs.UnitsDTOs.AirUnitsDTO, MINODSXDataArrayDTO, DTOs.AttributesDTOs.MINODSXAttributeDTO, VariableGeoDTO, DTOs.AccessoriesDTOs.AccessoryDTO>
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
        // Produces a fresh CDATA section per read so the text is written unescaped; the setter
        // copies the section's Value back.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public new List<DTOs.AttributesDTOs.MINODSXAttributeDTO> attributes {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public new MINODSXDataArrayDTO dataArray {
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

    public MINODSXExportDTO() {
        // L_SDL is used by no other export type in this set.
        _typeVentilation = "L_SDL";
        _internalSeries = "MINODSX";
        _shortDescription = "Schlitzdurchlass";
    }
}
