/*
 * Maps a CDD product onto a product XML root, surfacing base ExportDTO fields as elements through
 * pass-through properties. The only value stored in this class itself is componentType. The
 * description and geometry strings are hidden from the serializer and reach the XML through CDATA
 * wrapper properties that reuse the element names longDescription and cadGeometry. Defaults from
 * the constructor survive unless the XML being read carries its own values for those elements.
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
/// The base is typed with AccessoryDTO, but this class exposes no accessories list, so an exported
/// CDD product has no accessory elements.
/// </summary>
[Serializable]
[XmlRoot("product")]
public class CDDExportDTO : ExportDTO<AirUnitsDTO, CDDDataArrayDTO, CDDAttributeDTO, CDDVariableGeoDTO, AccessoryDTO>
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
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        // When reading, only the Value text of the incoming CDATA node is kept, stored through
        // lineasBIM into the base field.
        set { longDescription = value.Value; }
    }

    [XmlArray] [XmlArrayItem("attribute")] public List<CDDAttributeDTO> attributes
    {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public CDDDataArrayDTO dataArray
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
    public List<CDDVariableGeoDTO> cadGeometryVariables
    {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; }
    }

    public CDDExportDTO() : base()
    {
        // These assignments run after the base constructor, so they replace whatever the base left
        // in these three fields.
        _typeVentilation = "L_DLDL";
        _internalSeries = "CDD";
        _shortDescription = "Deckenimpulsauslässe";
    }
}
